/*
 * Result envelope for a deadline export: risultato, messaggio and warning strings that default to
 * empty, plus a list of FOLExportDeadlinesData_Type rows.
 */
using System;
using System.Collections.Generic;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes {
    [Serializable]
    public class FOLExportDeadlines_Type {

        private string _risultato = string.Empty;
        public string risultato {
            get { return _risultato; }
            set { _risultato = value; }
        }
        
        private string _messaggio = string.Empty;
        public string messaggio {
            get { return _messaggio; }
            set { _messaggio = value; }
        }

        private string _warning = string.Empty;
        public string warning {
            get { return _warning; }
            set { _warning = value; }
        }
        
        /// <summary>
        /// Dato starts null, not as an empty list. Readers must null-check it before enumerating,
        /// and writers must create the list before adding rows.
        /// </summary>
        private List<FOLExportDeadlinesData_Type> _dato = null;
        public List<FOLExportDeadlinesData_Type> dato {
            get { return _dato; }
            set { _dato = value; }
        }
    }

}
