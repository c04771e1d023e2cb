/*
 * Gathers the program's identity strings, version numbers, per-user file locations, trial settings
 * and UI colors as static members of one class. Values built from other fields, such as the full
 * name, the numeric version and the app-data path, are computed once during type initialization,
 * in the order the fields appear. They do not follow later assignments to the public static fields
 * they read.
 */
using System.Drawing;
using Microsoft.Win32;
using System;
using System.Windows.Forms;
namespace NorlaRia.Base
{
    public class CONSTS
    {
        public const string PROGRAM_VERSION_MAJOR_STR = "3";
        public const string PROGRAM_VERSION_MINOR_STR = "2";
        public const string PROGRAM_VERSION_BUILD_STR = "1";

        public static string COMPANY_SITE_NAME = @"http://www.vendor.example";

        public static string PRODUCT_SITE_NAME = @"http://www.product.example";

        public static string SUPPORT_EMAIL = "support@vendor.example";
        public static string BUG_EMAIL = "bug_report@vendor.example";
        public static string CONTACT_EMAIL = "contact@vendor.example";

        public static string PROGRAM_NAME = "NorlaRia";
        public static string COMPANY_NAME = "ExampleVendor";

        /// <summary>
        /// Packs the version as major*100 + minor*10 + build, so 3.2.1 gives 300 + 20 + 1 = 321.
        /// The number stays unique only while minor and build are single digits, since 3.1.11 would
        /// also give 321.
        /// </summary>
        public static readonly int PROGRAM_VERSION_INT = int.Parse(PROGRAM_VERSION_MAJOR_STR)*100 + 
                                                         int.Parse(PROGRAM_VERSION_MINOR_STR)*10 +
                                                         int.Parse(PROGRAM_VERSION_BUILD_STR);

        public static string ORDER_PAGE = "https://www.plimus.com/jsp/buynow.jsp?contractId=CONTRACT_ID";

        public static int PROGRAM_VERSION_MAJOR = Convert.ToInt32(PROGRAM_VERSION_MAJOR_STR);
        public static int PROGRAM_VERSION_MINOR = Convert.ToInt32(PROGRAM_VERSION_MINOR_STR);

        public static string PROGRAM_TYPE = "Pro";

        public static string TEMP_REG_FILE_EXT = ".tmp";
        public static string BACKUP_REG_FILE_EXT = ".bkp";


        /// <summary>
        /// Static initializers run in textual order, so the company name, program name and program
        /// type must stay above this line. If they were moved below it, they would still be null
        /// here and concatenate as empty text.
        /// </summary>
        public static string PROGRAM_FULL_NAME = COMPANY_NAME + " " + PROGRAM_NAME + " " + PROGRAM_VERSION_MAJOR_STR + "." +
                        PROGRAM_VERSION_MINOR_STR + "." + PROGRAM_VERSION_BUILD_STR + " " + PROGRAM_TYPE;

        public static int TRIAL_LENGHT = 30;

        /// <summary>
        /// If APPDATA is unset, GetEnvironmentVariable returns null and the concatenation treats it
        /// as empty, leaving a path that starts with a backslash.
        /// </summary>
        public static readonly string APP_DATA_DIR = Environment.GetEnvironmentVariable("APPDATA") + @"\" + COMPANY_NAME + @"\" + PROGRAM_NAME;
        /// <summary>
        /// This is a relative path with no root and no extension; its extension is kept separately
        /// below without a leading dot, unlike the two extensions above.
        /// </summary>
        public static string REG_BACKUP_FILE_NAME = COMPANY_NAME + @"\" + PROGRAM_NAME + @"\regbackup";
        public static string REG_BACKUP_FILE_EXTENSION = "reg";

        public static readonly DateTime EXPIRATION_DATE = new DateTime(2007, 11, 25);

        public static string IS_HDD_MON_RUNNING = "0";

        /// <summary>
        /// Recomputed from APP_DATA_DIR on every read; the folder itself is not created here.
        /// </summary>
        public static string DEBUG_FILE
        {
            get { return APP_DATA_DIR + @"\debug.txt"; }
        }

        public static string HIDEN_MESSAGES_FILE
        {
            get { return APP_DATA_DIR + @"\hidemes.hdm"; }
        }

        public static readonly bool UPGRADE_TRIAL = false;

        public static readonly Control EMPTY_CONTROL = new Control();

        public static readonly Color FOLDER_COLOR = Color.YellowGreen;

        /// <summary>
        /// Same RGB as HOT_COLOR, written in hex.
        /// </summary>
        public static readonly Color LINK_COLOR = Color.FromArgb(0xee, 0xe5, 0x59);
        public static readonly Color ACTIVE_LINK_COLOR = Color.Red;
        public static readonly Color DONE_LINK_COLOR = Color.DarkOrange;

        public static readonly Color MENU_LINK_COLOR = Color.FromArgb(0xdd, 0xdd, 0xdd);
        public static readonly Color MENU_SELECTED_LINK_COLOR = Color.White;

        public static readonly Color MAIN_BACK_COLOR = Color.FromArgb(48, 60, 84);
        public static readonly Color MAIN_FORE_COLOR = Color.FromArgb(221, 221, 221);
        public static readonly Color MESSAGE_FORM_BACK_COLOR = Color.FromArgb(80, 92, 116);
        public static readonly Color CHECKBOX_HOT_COLOR = Color.White;
        public static readonly Color HOT_COLOR = Color.FromArgb(238, 229, 89);

        public static readonly Color TAB_HEADER_TEXT_COLOR = Color.White;
        public static readonly Color TAB_HEADER_TEXT_HIGHLIGHT_COLOR = Color.Black;

        public static readonly Color CONTAINER_HEADE_COLOR = Color.FromArgb(32, 43, 65);
        public static readonly Color CONTAINER_HEADE_TEXT_COLOR = Color.White;

        public static readonly Color TAB_HEADER_HIGHLIGHT_COLOR = Color.LightSteelBlue;
        public static readonly Color TAB_HEADER_COLOR = Color.FromArgb(100, 111, 131);
    }
}
