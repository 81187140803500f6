/*
 * Builds a display name for the supplier from either of two invoice header shapes. In the full
 * shape the name data sits under DatiAnagrafici.Anagrafica; in the simplified shape it sits
 * directly on CedentePrestatore. Both overloads walk ItemsElementName and Items together by a
 * shared index and collect the trimmed Cognome, Nome and Denominazione. They return the
 * Denominazione when it is non-empty, otherwise "Nome Cognome". An absent or empty kind array
 * throws a plain Exception.
 */
using System;
using RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati;
using FatturaSemplificataNoAllegati = RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificataNoAllegati;

namespace RALNELIA.B2B.Library.Commons
{
    public static class ExtractMetadata
    {
        public static string GetSenderDescription(FatturaElettronicaHeaderType invoiceHeader)
        {

            // Only Anagrafica and its kind array are checked here, so the header,
            // CedentePrestatore and DatiAnagrafici must already be non-null.
            if (invoiceHeader.CedentePrestatore.DatiAnagrafici.Anagrafica == null ||
                invoiceHeader.CedentePrestatore.DatiAnagrafici.Anagrafica.ItemsElementName == null || invoiceHeader.CedentePrestatore.DatiAnagrafici.Anagrafica.ItemsElementName.Length == 0)
                throw new Exception("Non sono presenti i dati anagrafici del fornitore.");

            // Because these start empty, a missing part still leaves the separator: Nome "Mario"
            // alone gives "Mario ", and no parts at all give a single space.
            string wCognome = "", wNome = "", wDenom = "";
            int i = 0;
            // Items needs at least as many entries as ItemsElementName, or GetValue throws. A null
            // entry becomes an empty string through Convert.ToString.
            foreach (ItemsChoiceType itemElem in invoiceHeader.CedentePrestatore.DatiAnagrafici.Anagrafica.ItemsElementName)
            {
                // Items and ItemsElementName are parallel arrays, so the same index pairs each
                // value with bridator element kind.
                string wElement = Convert.ToString(invoiceHeader.CedentePrestatore.DatiAnagrafici.Anagrafica.Items.GetValue(i)).Trim();

                // A kind that appears twice keeps its last value. Any other kind is ignored but
                // still advances the index.
                switch (itemElem)
                {
                    case ItemsChoiceType.Cognome:
                        wCognome = wElement;
                        break;
                    case ItemsChoiceType.Nome:
                        wNome = wElement;
                        break;
                    case ItemsChoiceType.Denominazione:
                        wDenom = wElement;
                        break;
                    default:
                        break;
                }

                i++;

            }

            // Denominazione wins even when Nome and Cognome are also present.
            if (!string.IsNullOrEmpty(wDenom))
                return wDenom;
            else
                return wNome + " " + wCognome;

        }

        public static string GetSenderDescription(FatturaSemplificataNoAllegati.FatturaElettronicaHeaderType invoiceHeader)
        {

            // In this shape the kind array hangs directly off CedentePrestatore, so that object is
            // the one checked for null.
            if (invoiceHeader.CedentePrestatore == null ||
                invoiceHeader.CedentePrestatore.ItemsElementName == null || invoiceHeader.CedentePrestatore.ItemsElementName.Length == 0)
                throw new Exception("Non sono presenti i dati anagrafici del fornitore.");

            string wCognome = "", wNome = "", wDenom = "";
            int i = 0;
            foreach (FatturaSemplificataNoAllegati.ItemsChoiceType itemElem in invoiceHeader.CedentePrestatore.ItemsElementName)
            {
                string wElement = Convert.ToString(invoiceHeader.CedentePrestatore.Items.GetValue(i)).Trim();

                switch (itemElem)
                {
                    case FatturaSemplificataNoAllegati.ItemsChoiceType.Cognome:
                        wCognome = wElement;
                        break;
                    case FatturaSemplificataNoAllegati.ItemsChoiceType.Nome:
                        wNome = wElement;
                        break;
                    case FatturaSemplificataNoAllegati.ItemsChoiceType.Denominazione:
                        wDenom = wElement;
                        break;
                    default:
                        break;
                }

                i++;

            }

            if (!string.IsNullOrEmpty(wDenom))
                return wDenom;
            else
                return wNome + " " + wCognome;

        }

    }
}
