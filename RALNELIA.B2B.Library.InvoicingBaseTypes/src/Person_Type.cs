/*
 * Holds a country code and a tax id, and combines them into one subject id on request.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class Person_Type
    {
        #region Private Variables

        private string _countryCode;
        private string _taxId;

        #endregion

        #region Public Properties

        public string CountryCode
        {
            get { return _countryCode; }
            set { _countryCode = value; }
        }

        public string TaxId
        {
            get { return _taxId; }
            set { _taxId = value; }
        }

        /// <summary>
        /// Concatenates the country code and tax id with no separator, so "AB" and "123" give
        /// "AB123". If either part is null or empty, the result is an empty string rather than a
        /// partial id.
        /// </summary>
        public string GetSubjectId()
        {
            if (!string.IsNullOrEmpty(_countryCode) && !string.IsNullOrEmpty(_taxId))
                return _countryCode + _taxId;
            else
                return string.Empty;
        }
        #endregion
    }
}
