/*
 * Result of sending an invoice file: an outcome value plus details of the archived file, namely
 * its name, Guid and an Int32 position.
 */
#region Imports

using System;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class SendInvoiceFileResponseEx_Type
    {
        #region Constructor
        public SendInvoiceFileResponseEx_Type()
        {
            // Result starts as OK, so a response that is never updated reports success. Failure
            // paths must overwrite it.
            Result = SendInvoiceFileResult_Type.OK;
        }
        #endregion
        #region Public Properties

        public SendInvoiceFileResult_Type Result { get; set; }

        /// <summary>
        /// ArchiveFile stays null until a detail object is assigned.
        /// </summary>
        public SendInvoiceFileDetail_Type ArchiveFile { get; set; }
        #endregion
    }

    [Serializable]
    public class SendInvoiceFileDetail_Type
    {
        public String Filename { get; set; }

        public Guid Id { get; set; }

        public Int32 Position { get; set; }
    }
}
