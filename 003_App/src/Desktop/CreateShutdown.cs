/*
 * Exposes a fixed turn-off title and an empty description through the IShortcut interface;
 * instances hold no state.
 */
using System;


namespace Desktop
{
    public class CreateShutdown : System.Object, NorlaRia.Interfaces.IShortcut
    {

        public virtual string Title
        {get
            {
                return "Turn Off Computer";
            }
        }

        public virtual string Description
        {get
            {
                // Both properties are virtual, so a subclass can override this empty description
                // or the title.
                return string.Empty;
            }
        }

        public CreateShutdown()
        {
            return;
        }

    }
}
