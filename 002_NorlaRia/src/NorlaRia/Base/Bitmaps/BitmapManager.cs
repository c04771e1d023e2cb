/*
 * Loads the program's skin images from resources embedded in this assembly and caches each one in
 * a static field on first access. Each image property checks its field and calls GetImage with a
 * file name only while the field is still null. After that it returns the cached instance, so
 * every caller shares one Image object per property. GetImage and GetIcon turn a short file name
 * into a manifest resource name by adding the namespace path in front. They then open the resource
 * stream and build a new Bitmap or Icon, wrapping any failure in an exception that names the
 * resource; icons are not cached.
 */
using System;
using System.Drawing;
using System.Reflection;

namespace NorlaRia.Base.Bitmaps
{
    public static class BitmapManager
    {

        /// <summary>
        /// Backing caches for the image properties; null means not loaded yet, and each is filled
        /// by the first read of its property.
        /// </summary>
        static Image formCaptionImage;
        static Image captionImage;
        static Image captionImage2;
        static Image captionImageHot;
        static Image formCaptionXP;
        static Image close1;
        static Image close2;
        static Image close3;
        static Image minimize1;
        static Image minimize2;
        static Image help1;
        static Image help2;
        static Image toTray1;
        static Image toTray2;
        static Image leftArrow;
        static Image rightArrow;
        static Image downArrow;
        static Image downArrowActive;
        static Image leftArrowActive;
        static Image rightArrowActive;
        static Image level0;
        static Image level1;
        static Image level2;
        /// <summary>
        /// These four back BaraVertical1, BaraVertical2, BaraAlba and BaraXP.
        /// </summary>
        static Image baraVer1, baraVer2, baraAlba, baraXP;
        /// <summary>
        /// BaseForm uses this as the caption bar background and as the back image of every caption
        /// button, so one Bitmap instance is shared by all of them and anything drawn onto it shows
        /// everywhere.
        /// </summary>
        public static Image FormCaptionImage
        {
            get
            {
                if (formCaptionImage == null)
                {
                    formCaptionImage = GetImage("bara_main.png");
                }
                return formCaptionImage;
            }
        }
        /// <summary>
        /// BaseForm tiles this image along its bottom border strip.
        /// </summary>
        public static Image CaptionImage
        {
            get
            {
                if (captionImage == null)
                {
                    captionImage = GetImage("bara.png");
                }
                return captionImage;
            }
        }
        public static Image CaptionImageHot
        {
            get
            {
                if (captionImageHot == null)
                {
                    captionImageHot = GetImage("bara_hot.png");
                }
                return captionImageHot;
            }
        }
        /// <summary>
        /// Reads bara3.png despite the 2 in the property name; the file each property loads is set
        /// by its string, not by its name.
        /// </summary>
        public static Image CaptionImage2
        {
            get
            {
                if (captionImage2 == null)
                {
                    captionImage2 = GetImage("bara3.png");
                }
                return captionImage2;
            }
        }
        public static Image FormCaptionXP
        {
            get
            {
                if (formCaptionXP == null)
                {
                    formCaptionXP = GetImage("form_caption_xp.png");
                }
                return formCaptionXP;
            }
        }
        /// <summary>
        /// Close1 and Close2 are the normal and hover icons of BaseForm's close button; Close3
        /// loads a third file with the same caching.
        /// </summary>
        public static Image Close1
        {
            get
            {
                if (close1 == null)
                {
                    close1 = GetImage("close1.png");
                }
                return close1;
            }
        }
        public static Image Close2
        {
            get
            {
                if (close2 == null)
                {
                    close2 = GetImage("close2.png");
                }
                return close2;
            }
        }
        public static Image Close3
        {
            get
            {
                if (close3 == null)
                {
                    close3 = GetImage("close3.png");
                }
                return close3;
            }
        }
        /// <summary>
        /// Minimize, Help and ToTray come in pairs used by BaseForm: 1 for the normal picture and 2
        /// for the hover picture.
        /// </summary>
        public static Image Minimize1
        {
            get
            {
                if (minimize1 == null)
                {
                    minimize1 = GetImage("minimize1.png");
                }
                return minimize1;
            }
        }
        public static Image Minimize2
        {
            get
            {
                if (minimize2 == null)
                {
                    minimize2 = GetImage("minimize2.png");
                }
                return minimize2;
            }
        }
        public static Image Help1
        {
            get
            {
                if (help1 == null)
                {
                    help1 = GetImage("help1.png");
                }
                return help1;
            }
        }
        public static Image Help2
        {
            get
            {
                if (help2 == null)
                {
                    help2 = GetImage("help2.png");
                }
                return help2;
            }
        }
        public static Image ToTray1
        {
            get
            {
                if (toTray1 == null)
                {
                    toTray1 = GetImage("totray1.png");
                }
                return toTray1;
            }
        }
        public static Image ToTray2
        {
            get
            {
                if (toTray2 == null)
                {
                    toTray2 = GetImage("totray2.png");
                }
                return toTray2;
            }
        }
        /// <summary>
        /// BaseForm tiles BaraVertical1 on its left border strip and BaraVertical2 on its right
        /// one.
        /// </summary>
        public static Image BaraVertical1
        {
            get
            {
                if (baraVer1 == null)
                {
                    baraVer1 = GetImage("bara_ver1.png");
                }
                return baraVer1;
            }
        }
        public static Image BaraVertical2
        {
            get
            {
                if (baraVer2 == null)
                {
                    baraVer2 = GetImage("bara_ver2.png");
                }
                return baraVer2;
            }
        }
        /// <summary>
        /// The plain arrow images and their Active versions load separate files and cache
        /// separately, so reading one never loads the other.
        /// </summary>
        public static Image LeftArrow
        {
            get
            {
                if (leftArrow == null)
                {
                    leftArrow = GetImage("left_arrow.png");
                }
                return leftArrow;
            }
        }
        public static Image RightArrow
        {
            get
            {
                if (rightArrow == null)
                {
                    rightArrow = GetImage("right_arrow.png");
                }
                return rightArrow;
            }
        }
        public static Image DownArrow
        {
            get
            {
                if (downArrow == null)
                {
                    downArrow = GetImage("down_arrow.png");
                }
                return downArrow;
            }
        }
        public static Image LeftArrowActive
        {
            get
            {
                if (leftArrowActive == null)
                {
                    leftArrowActive = GetImage("left_arrow_active.png");
                }
                return leftArrowActive;
            }
        }
        public static Image RightArrowActive
        {
            get
            {
                if (rightArrowActive == null)
                {
                    rightArrowActive = GetImage("right_arrow_active.png");
                }
                return rightArrowActive;
            }
        }
        public static Image DownArrowActive
        {
            get
            {
                if (downArrowActive == null)
                {
                    downArrowActive = GetImage("down_arrow_active.png");
                }
                return downArrowActive;
            }
        }
        /// <summary>
        /// Level0 to Level2 load level0.png to level2.png under the same lazy rule.
        /// </summary>
        public static Image Level0
        {
            get
            {
                if (level0 == null)
                {
                    level0 = GetImage("level0.png");
                }
                return level0;
            }
        }
        public static Image Level1
        {
            get
            {
                if (level1 == null)
                {
                    level1 = GetImage("level1.png");
                }
                return level1;
            }
        }
        public static Image Level2
        {
            get
            {
                if (level2 == null)
                {
                    level2 = GetImage("level2.png");
                }
                return level2;
            }
        }

        public static Image BaraAlba
        {
            get
            {
                if (baraAlba == null)
                {
                    baraAlba = GetImage("bara_alba.png");
                }
                return baraAlba;
            }
        }

        /// <summary>
        /// The resource name here is baraXP.png with no underscore, unlike form_caption_xp.png;
        /// renaming a resource means changing the matching string.
        /// </summary>
        public static Image BaraXP
        {
            get
            {
                if (baraXP == null)
                {
                    baraXP = GetImage("baraXP.png");
                }
                return baraXP;
            }
        }


        /// <summary>
        /// Adds the Icons sub-namespace in front of the name, so GetIcon("app.ico") opens
        /// NorlaRia.Base.Bitmaps.Icons.app.ico; a new Icon is built on every call.
        /// </summary>
        public static Icon GetIcon(string name)
        {
            try
            {
                name = "NorlaRia.Base.Bitmaps.Icons." + name;
                Assembly asm = Assembly.GetAssembly(typeof(BitmapManager));
                // GetManifestResourceStream returns null for an unknown name, and the Icon
                // constructor then throws, which is caught below.
                return new Icon(asm.GetManifestResourceStream(name));
            }
            catch (Exception ex)
            {
                // The message uses the full resource name and keeps the original error as
                // InnerException; any failure, including an unreadable icon, is reported as not
                // found.
                throw new Exception("Icon " + name + " not found.",ex);
            }
        }
        /// <summary>
        /// Looks the resource up directly under NorlaRia.Base.Bitmaps, so GetImage("close1.png")
        /// reads NorlaRia.Base.Bitmaps.close1.png; the name must match the embedded resource's case
        /// and spelling exactly.
        /// </summary>
        public static Image GetImage(string path)
        {
            try
            {
                path = "NorlaRia.Base.Bitmaps." + path;
                Assembly asm = Assembly.GetAssembly(typeof(BitmapManager));
                // Each call returns a new Bitmap; callers that want one shared copy use the cached
                // properties above.
                return new Bitmap(asm.GetManifestResourceStream(path));
            }
            catch (Exception ex)
            {
                // Wrapped the same way as in GetIcon: the exception names the full resource path
                // and carries the original error.
                throw new Exception("Image " + path + " not found.", ex);
            }
        }
    }
}
