/*
 * Holds one row of a deadline export, with document, counterparty, payment and collection data
 * plus an id and a parent id. Every property is backed by a private field with an initializer. A
 * new instance therefore has empty strings, zero numbers, a false flag and DateTime.MinValue dates
 * instead of nulls.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes {
    [Serializable]
    public class FOLExportDeadlinesData_Type {

        private long _id = 0;
        public long id {
            get { return _id; }
            set { _id = value; }
        }

        private string _documentNumber = string.Empty;
        public string documentNumber {
            get { return _documentNumber; }
            set { _documentNumber = value; }
        }

        /// <summary>
        /// An unset date reads as DateTime.MinValue, not null, because DateTime is a value type.
        /// Check for that value before treating a date as real. The same holds for date and
        /// collectionDate below.
        /// </summary>
        private DateTime _documentDate = DateTime.MinValue;
        public DateTime documentDate {
            get { return _documentDate; }
            set { _documentDate = value; }
        }

        private string _documentAccountingCycle = string.Empty;
        public string documentAccountingCycle {
            get { return _documentAccountingCycle; }
            set { _documentAccountingCycle = value; }
        }

        private string _counterPartyTaxId = string.Empty;
        public string counterPartyTaxId {
            get { return _counterPartyTaxId; }
            set { _counterPartyTaxId = value; }
        }

        private string _paymentMode = string.Empty;
        public string paymentMode {
            get { return _paymentMode; }
            set { _paymentMode = value; }
        }

        /// <summary>
        /// Amount is a decimal starting at 0.0m, so an unset amount and a real zero amount look the
        /// same.
        /// </summary>
        private decimal _amount = 0.0m;
        public decimal amount {
            get { return _amount; }
            set { _amount = value; }
        }

        private DateTime _date = DateTime.MinValue;
        public DateTime date {
            get { return _date; }
            set { _date = value; }
        }

        /// <summary>
        /// Collected and collectionDate are independent fields. Setting one does not change the
        /// other, so callers must keep them consistent themselves.
        /// </summary>
        private bool _collected = false;
        public bool collected {
            get { return _collected; }
            set { _collected = value; }
        }

        private DateTime _collectionDate = DateTime.MinValue;
        public DateTime collectionDate {
            get { return _collectionDate; }
            set { _collectionDate = value; }
        }

        private string _accountCode = string.Empty;
        public string accountCode {
            get { return _accountCode; }
            set { _accountCode = value; }
        }

        private string _presentationMode = string.Empty;
        public string presentationMode {
            get { return _presentationMode; }
            set { _presentationMode = value; }
        }

        /// <summary>
        /// ParentId is 0 unless assigned. The class does not check that it matches the id of any
        /// other row.
        /// </summary>
        private long _parentId = 0;
        public long parentId {
            get { return _parentId; }
            set { _parentId = value; }
        }

    } 
}
