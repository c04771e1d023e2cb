/*
 * Exposes a fixed system-properties title and an empty description through the IShortcut
 * interface; instances hold no state.
 */
using System;


namespace Desktop
{
    public class CreateSystemProperties : System.Object, NorlaRia.Interfaces.IShortcut
    {

        public virtual string Title
        {get
            {
                return "System Properties";
            }
        }

        public virtual string Description
        {get
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// With no fields to set up, the parameterless constructor does nothing.
        /// </summary>
        public CreateSystemProperties()
        {
        }

    }
}
