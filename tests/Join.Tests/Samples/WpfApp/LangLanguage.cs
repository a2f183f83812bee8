using System.Globalization;

namespace WpfApp
{
    public class LangLanguage
    {
        public static string ShowLang = "en";

        public LangLanguage()
        {
            CultureInfo.DefaultThreadCurrentUICulture = new CultureInfo(ShowLang);
        }
    }
}
