/*
 * A DesktopTweak subclass that supplies only a fixed Title and a string.Empty Description,
 * inheriting all other behaviour.
 */
using NorlaRia.Interfaces;

namespace DesktopTweaks
{

    public class Window3dEffect : DesktopTweak
    {
        public override string Title
        {
            get { return "Inverse windows 3D effect"; }
        }


        public override string Description
        {
            get { return string.Empty; }
        }
    }
}
