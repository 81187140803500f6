/*
 * Has the same archive Guid and file name as FileIdentifier_Type, plus a Format_Type value for the
 * file format.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class FileIdentifier_TypeV2
    {
        #region Public Properties

        public Guid ArchiveId { get; set; }

        public string FileName { get; set; }

        public Format_Type FileFormat { get; set; }

        #endregion
    }
}
