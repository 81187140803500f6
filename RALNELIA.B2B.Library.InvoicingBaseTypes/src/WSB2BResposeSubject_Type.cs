/*
 * Reply for one subject: a tax code, an error text and a success flag paired with
 * SuccessSpecified. When the type goes through XmlSerializer, the XxxSpecified naming pattern
 * makes Success get written only if SuccessSpecified is true. Callers should therefore set both
 * together.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class WSB2BResposeSubject_Type
    {
        private string codiceFiscaleField;

        private string errorField;

        /// <summary>
        /// Success defaults to false, so an untouched reply reads as a failure.
        /// </summary>
        private bool successField;

        /// <summary>
        /// This also defaults to false, so assigning Success alone does not make XmlSerializer emit
        /// it.
        /// </summary>
        private bool successFieldSpecified;

        public string CodiceFiscale
        {
            get
            {
                return this.codiceFiscaleField;
            }
            set
            {
                this.codiceFiscaleField = value;
            }
        }
        public string Error
        {
            get
            {
                return this.errorField;
            }
            set
            {
                this.errorField = value;
            }
        }
        public bool Success
        {
            get
            {
                return this.successField;
            }
            set
            {
                this.successField = value;
            }
        }
        public bool SuccessSpecified
        {
            get
            {
                return this.successFieldSpecified;
            }
            set
            {
                this.successFieldSpecified = value;
            }
        }
    }
}
