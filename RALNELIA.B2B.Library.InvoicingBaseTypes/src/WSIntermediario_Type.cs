/*
 * Describes an intermediary by tax code, surname, first name or company name, with an
 * AnagraficaUnica flag and a list of WSSoggetto_Type entries. Strings start empty and the flag
 * starts false.
 */
using System;
using System.Collections.Generic;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class WSIntermediario_Type
    {
        private bool anagraficaUnica = false;
        public bool AnagraficaUnica {
            get { return anagraficaUnica; }
            set { anagraficaUnica = value; }
        }

        private string codiceFiscale = string.Empty;
        public string CodiceFiscale{
            get { return codiceFiscale; }
            set { codiceFiscale = value; }
        }

        private string cognome = string.Empty;
        public string Cognome {
            get { return cognome; }
            set { cognome = value; }
        }

        private string nome = string.Empty;
        public string Nome {
            get { return nome; }
            set { nome = value; }
        }

        private string denominazione = string.Empty;
        public string Denominazione {
            get { return denominazione; }
            set { denominazione = value; }
        }

        /// <summary>
        /// Soggetti starts null, not as an empty list. Code adding subjects must create the list
        /// first, and readers must null-check it.
        /// </summary>
        private List<WSSoggetto_Type> soggetti = null;
        public List<WSSoggetto_Type> Soggetti {
            get { return soggetti; }
            set { soggetti = value; }
        }
    }
}
