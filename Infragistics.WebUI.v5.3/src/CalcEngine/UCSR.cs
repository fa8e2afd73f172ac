/*
 * Wraps the shared string-resource lookup so calc-engine code never gets an empty string back. A
 * name with no text becomes a readable "Can't find resource" message instead. The culture
 * overloads also name the culture's English name when one is given.
 */
namespace Infragistics.WebUI.CalcEngine
{
    using System.Globalization;

    internal sealed class UCSR
    {
        /// <summary>
        /// The private constructor keeps the class from being created, so it is used only through
        /// its static lookups.
        /// </summary>
        private UCSR()
        {
        }

        public static string GetString(string name)
        {
            string str = Infragistics.WebUI.Shared.SR.GetString(name);
            // An empty result becomes visible text, so name "X" yields "Can't find resource X". In
            // the args overload the arguments are left out of this fallback.
            if (str.Length == 0)
            {
                return ("Can't find resource " + name);
            }
            return str;
        }

        public static string GetString(string name, params object[] args)
        {
            string str = Infragistics.WebUI.Shared.SR.GetString(name, args);
            if (str.Length == 0)
            {
                return ("Can't find resource " + name);
            }
            return str;
        }

        public static string GetString(CultureInfo culture, string name)
        {
            string str = Infragistics.WebUI.Shared.SR.GetString(culture, name);
            if (str.Length == 0)
            {
                // With no culture there is no English name to append, so only the resource name is
                // reported.
                if (culture == null)
                {
                    return ("Can't find resource " + name);
                }
                return (("Can't find resource " + name) + " for culture " + culture.EnglishName);
            }
            return str;
        }

        public static string GetString(CultureInfo culture, string name, params object[] args)
        {
            string str = Infragistics.WebUI.Shared.SR.GetString(culture, name, args);
            if (str.Length == 0)
            {
                if (culture == null)
                {
                    return ("Can't find resource " + name);
                }
                return (("Can't find resource " + name) + " for culture " + culture.EnglishName);
            }
            return str;
        }
    }
}
