/*
 * Holds an archive Guid, file name and file format, where the format is a Format_TypeV3 instead of
 * a Format_Type.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class FileIdentifier_TypeV3
    {
        #region Public Properties

        public Guid ArchiveId { get; set; }

        public string FileName { get; set; }

        public Format_TypeV3 FileFormat { get; set; }

        #endregion
    }
}
