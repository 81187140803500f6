/*
 * Invoice key of year, number and document type, plus a DownloadedStatus RegisteredType that takes
 * the enum's zero value when unset.
 */
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    public class Invoice_TypeV3
    {
        #region Public Properties
        public string Year { get; set; }

        public string Number { get; set; }

        public string DocumentType { get; set; }

        public DownloadedStatus RegisteredType { get; set; }
        #endregion
    }
}
