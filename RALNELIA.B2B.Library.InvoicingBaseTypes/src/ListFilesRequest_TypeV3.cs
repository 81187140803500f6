/*
 * Adds DownloadedStatus and CategoryTypeStatus filters to the recipient, date range and Registered
 * flag of ListFilesRequest_Type. Both enums take their zero value when unset.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ListFilesRequest_TypeV3
    {
        #region Public Properties
        public Person_Type Recipient { get; set; }

        public DateTime? From { get; set; }

        public DateTime? To { get; set; }

        public bool Registered { get; set; }

        public DownloadedStatus RegisteredType { get; set; }

        public CategoryTypeStatus Category { get; set; }
        #endregion
    }
}
