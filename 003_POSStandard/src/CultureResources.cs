/*
 * Captures the culture that is current when the type is first used and lets callers change the
 * culture the generated resource class reads with.
 */
using System.Runtime.CompilerServices;
using System.Globalization;

namespace POSStandard
{
    internal class CultureResources
    {
        // CultureInfo to search resource
        private static readonly CultureInfo culture;

        static CultureResources()
        {
            culture = CultureInfo.CurrentCulture;
        }

        #region Surface Method
        public static CultureInfo Culture
        {
            get
            {
                return culture;
            }
        }
        #endregion

        public Properties.Resources GetResourceInstance()
        {
            return new Properties.Resources();
        }

        /// <summary>
        /// The parameter shadows the static field, so the Culture property keeps returning the
        /// culture captured at type initialization.
        /// </summary>
        public static void ChangeCulture(System.Globalization.CultureInfo culture)
        {
            Properties.Resources.Culture = culture;
        }
    }
}
