using System;

namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Attribute for specyfind that element will only be visible on Vista.
    /// </summary>
    public class VistaOnlyAttribute : Attribute
    {
        /// <summary>
        /// IS env on Vista?
        /// </summary>
        public static bool IsOnVista = false;

        /// <summary>
        /// Shall element be visible on Vista?
        /// </summary>
        public bool VistaOnly;

        /// <summary>
        /// Constructs attribute.
        /// </summary>
        /// <param name="vistaOnly">true if and only if element can be seen on Vista</param>
        public VistaOnlyAttribute(bool vistaOnly)
        {
            // Stored as given; nothing in this class reads it back.
            VistaOnly = vistaOnly;
        }

        /// <summary>
        /// Constructs attribute.
        /// Chooses that attribute is Vista-Only.
        /// </summary>
        public VistaOnlyAttribute()
        {
            VistaOnly = true;
        }

        /// <summary>
        /// Checks whether given object should be disabled via VistaAttribute
        /// </summary>
        /// <param name="obj">object whose type is checked for the attribute</param>
        /// <returns>true, if and only if object should be disabled</returns> 
        public static bool IsDisabled(object obj)
        {
            // Throws NullReferenceException when obj is null. The lookup uses the runtime type,
            // not a declared base type.
            Type t = obj.GetType();
            bool forVista =
                (Attribute.GetCustomAttribute(t, typeof(VistaOnlyAttribute)) != null);

            // Only the presence of the attribute is checked, so an attribute built with false
            // still disables the element off Vista; the VistaOnly field is not read here.
            return forVista && (!IsOnVista);
        }

    }
}
