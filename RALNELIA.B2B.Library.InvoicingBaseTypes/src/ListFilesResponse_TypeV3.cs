/*
 * Returns a file listing whose entries add a creation time and an SdiId string to the reception
 * time, file name and archive Guid.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ListFilesResponse_TypeV3
    {
        #region Public Properties
        /// <summary>
        /// File is a public field, not a property, and stays null until assigned.
        /// </summary>
        public ListFilesResponseEntry_TypeV3[] file;
        #endregion
    }

    [Serializable]
    public class ListFilesResponseEntry_TypeV3
    {
        #region Public Properties

        public DateTime? ReceptionTime { get; set; }

        public DateTime? CreatedTime { get; set; }

        public string FileName { get; set; }

        public Guid ArchiveId { get; set; }

        public string SdiId { get; set; }
        #endregion
    }
}
