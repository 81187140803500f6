/*
 * Pairs an ExportState value with a Link string as the result of an export download query.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ExportDownloadResponse_Type
    {
        #region Public Properties
        public ExportState State { get; set; }

        public string Link { get; set; }
        #endregion
    }
}
