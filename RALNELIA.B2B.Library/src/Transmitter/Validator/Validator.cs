/*
 * Holds helpers used around invoice validation. RndEuro rounds a decimal half away from zero, and
 * GetCurrentDate shifts the clock when the host runs at UTC offset zero. ResourceXmlResolver
 * serves files referenced by URI from resources embedded beside FatturaElettronicaType.
 */
using System;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace RALNELIA.B2B.Library.Transmitter.Validator
{
    /**
     * Classe di utility di utility per la gestione dei calcoli su Invoicing
     */
    public static class FunzioniCalcoli
    {
        /// <summary>
        /// Scales by 10^numeroDecimali, adds 0.5 to the absolute value, floors, and restores the
        /// sign. For example, 2.345 with 2 digits gives 235/100 = 2.35, and -2.345 gives -2.35.
        /// </summary>
        public static decimal RndEuro(decimal valore, short numeroDecimali)
        {
            decimal base100 = 0;
            decimal basePotenza = 0;

            // With zero or negative digits the value is rounded to two decimals first and then to
            // an integer, so 2.495 becomes 2.50 and then 3.
            if (numeroDecimali > 0)
            {
                basePotenza = Convert.ToDecimal(Math.Pow(10, numeroDecimali));
            }
            else
            {
                //qui bisogna arrotondare a due decimali per l'euro
                basePotenza = 1;

                //arrotondamento finale di 0.5
                base100 = Math.Abs(valore) * 100 + (decimal)(0.5);

                //vengono eliminati i decimali
                valore = (Math.Sign(valore) * ((long)Math.Floor(base100))) / ((decimal)100);
            }

            //arrotondamento finale di 0.5
            base100 = Math.Abs(valore) * basePotenza + (decimal)(0.5);

            // The cast to long throws OverflowException once the scaled value leaves the long
            // range.
            return Convert.ToDecimal((Math.Sign(valore) * ((long)Math.Floor(base100))) / ((decimal)(basePotenza)));
        }

        public static DateTime GetCurrentDate()
        {
            DateTime currentDateTime = DateTime.Now;
            DateTime wHourStart = new DateTime();
            DateTime wHourEnd = new DateTime();

            if (DateTimeOffset.Now.Offset == new TimeSpan(0, 0, 0))
            {
                // Walking back from the 31st lands on the month's last Sunday. Two hours are added
                // from 02:00 on the March one up to 03:00 on the October one, and one hour
                // otherwise; a non-zero offset returns local time unchanged.
                wHourStart = new DateTime(currentDateTime.Year, 3, 31, 2, 0, 0);
                while (wHourStart.DayOfWeek != DayOfWeek.Sunday)
                {
                    wHourStart = wHourStart.AddDays(-1);
                }

                wHourEnd = new DateTime(currentDateTime.Year, 10, 31, 3, 0, 0);
                while (wHourEnd.DayOfWeek != DayOfWeek.Sunday)
                {
                    wHourEnd = wHourEnd.AddDays(-1);
                }

                if (currentDateTime.CompareTo(wHourStart) >= 0 && currentDateTime.CompareTo(wHourEnd) < 0)
                    currentDateTime = currentDateTime.AddHours(2);
                else
                    currentDateTime = currentDateTime.AddHours(1);
            }
            return currentDateTime;
        }


    }

    public class ResourceXmlResolver : System.Xml.XmlResolver
    {
        public override object GetEntity(Uri absoluteUri, string role, Type ofObjectToReturn)
        {
            // Only the URI's last segment forms the resource name, role and type are ignored, and
            // an unknown name yields null.
            return typeof(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA.FatturaElettronicaType).Assembly
                .GetManifestResourceStream(typeof(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA.FatturaElettronicaType).Namespace + "." + 
                System.IO.Path.GetFileName(absoluteUri.ToString()));
        }

        public override System.Net.ICredentials Credentials
        {
            // Setting credentials on this resolver always throws.
            set { throw new NotSupportedException(); }
        }
    }
}
