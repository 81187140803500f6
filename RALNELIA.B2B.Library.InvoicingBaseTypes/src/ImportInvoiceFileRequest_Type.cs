/*
 * Bundles an invoice file's raw bytes and name with a CategoryTypeStatus category and a
 * string-to-string map of extra information.
 */
#region Imports

using System;
using System.Collections.Generic;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ImportInvoiceFileRequest_Type
    {
        #region Public Properties

        public CategoryTypeStatus Category { get; set;}

        public String Filename { get; set;}

        public byte[] File { get; set;}

        /// <summary>
        /// AdditionalInfo has no initializer, so it is null unless the caller assigns a dictionary.
        /// </summary>
        public Dictionary<string,string> AdditionalInfo { get; set;}

        #endregion
    }
}
