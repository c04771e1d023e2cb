/*
 * Exposes a fixed restart title and an empty description through the IShortcut interface;
 * instances hold no state.
 */
using System;


namespace Desktop
{
    public class CreateRestart : System.Object, NorlaRia.Interfaces.IShortcut
    {

        public virtual string Title
        {get
            {
                return "Restart Computer";
            }
        }

        public virtual string Description
        {get
            {
                // Returns a zero-length string, not null, so callers can read Description without
                // a null check.
                return string.Empty;
            }
        }

        public CreateRestart()
        {
            return;
        }

    }
}
