/*
 * Holds the filters for a deadline export: a party VAT string, an accounting cycle, and start and
 * end bounds for document, payment and collection dates. Strings start empty and every date starts
 * at DateTime.MinValue.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes {
    [Serializable]
    public class FOLExportDeadlinesParameters_Type {

        private string _partyVat = string.Empty;
        public string partyVat {
            get { return _partyVat; }
            set { _partyVat = value; }
        }

        private string _accountingCycle = string.Empty;
        public string accountingCycle {
            get { return _accountingCycle; }
            set { _accountingCycle = value; }
        }

        /// <summary>
        /// Each range is given by a Start and End pair. The class stores whatever is assigned, so a
        /// Start later than its End is kept as given. An unassigned bound cannot be told apart from
        /// an explicit DateTime.MinValue.
        /// </summary>
        private DateTime _documentDateStart = DateTime.MinValue;
        public DateTime documentDateStart {
            get { return _documentDateStart; }
            set { _documentDateStart = value; }
        }

        private DateTime _documentDateEnd = DateTime.MinValue;
        public DateTime documentDateEnd {
            get { return _documentDateEnd; }
            set { _documentDateEnd = value; }
        }

        private DateTime _paymentDateStart = DateTime.MinValue;
        public DateTime paymentDateStart {
            get { return _paymentDateStart; }
            set { _paymentDateStart = value; }
        }

        private DateTime _paymentDateEnd = DateTime.MinValue;
        public DateTime paymentDateEnd {
            get { return _paymentDateEnd; }
            set { _paymentDateEnd = value; }
        }

        private DateTime _collectionDateStart = DateTime.MinValue;
        public DateTime collectionDateStart {
            get { return _collectionDateStart; }
            set { _collectionDateStart = value; }
        }

        private DateTime _collectionDateEnd = DateTime.MinValue;
        public DateTime collectionDateEnd {
            get { return _collectionDateEnd; }
            set { _collectionDateEnd = value; }
        }

    }
}
