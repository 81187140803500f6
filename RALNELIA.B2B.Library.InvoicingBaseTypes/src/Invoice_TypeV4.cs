/*
 * Has the same fields as Invoice_TypeV3 plus a Remove flag, which is false unless set.
 */
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    public class Invoice_TypeV4
    {
        #region Public Properties
        public string Year { get; set;}

        public string Number { get; set; }

        public string DocumentType { get; set; }

        public DownloadedStatus RegisteredType { get; set; }

        public bool Remove { get; set;}
        
        #endregion

    }
}
