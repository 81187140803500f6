/*
 * Identifies an archived file by its archive Guid and file name. An unset ArchiveId reads as
 * Guid.Empty.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class FileIdentifier_Type
    {
        #region Public Properties

        public Guid ArchiveId { get; set;}

        public string FileName { get; set; }

        #endregion

    }
 
}
