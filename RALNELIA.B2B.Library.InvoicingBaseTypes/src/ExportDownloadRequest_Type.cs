using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Identifies an export booking by bridator id.
    /// </summary>
    [Serializable]
    public class ExportDownloadRequest_Type
    {
        #region Public Properties
        public string bookingid { get; set; }
        #endregion
    }
}
