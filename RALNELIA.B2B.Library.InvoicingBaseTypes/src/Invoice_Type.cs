/*
 * Identifies an invoice by year and number. Both are strings held in private fields behind plain
 * properties.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class Invoice_Type
    {
        #region Private Variables

        /// <summary>
        /// Year is a string, so it is stored exactly as supplied and not parsed or range-checked
        /// here.
        /// </summary>
        private string _year;
        private string _number;
 
        #endregion

        #region Public Properties

        public string Year
        {
            get { return _year; }
            set { _year = value; }
        }

        public string Number
        {
            get { return _number; }
            set { _number = value; }
        }

        #endregion

    }
}
