/*
 * Reports a validation outcome as a boolean Result and a list of error strings.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class FileValidateResponse_Type
    {
        private bool _result;
        /// <summary>
        /// Errors has no initializer, so it stays null unless assigned. Readers must null-check it
        /// whatever Result holds.
        /// </summary>
        private List<string> _errors;

        public bool Result
        {
            get { return _result; }
            set { _result = value; }
        }

        public List<string> Errors
        {
            get { return _errors; }
            set { _errors = value; }
        }
    }
}
