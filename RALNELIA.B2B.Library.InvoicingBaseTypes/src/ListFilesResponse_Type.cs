/*
 * Returns a file listing as an array of entries. Each entry has an optional reception time, a file
 * name and an archive Guid.
 */
using System;
using System.Xml.Serialization;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ListFilesResponse_Type
    {
        #region Private Variables

        /// <summary>
        /// A response built without assigning file holds null rather than a zero-length array, so
        /// readers must null-check it.
        /// </summary>
        private ListFilesResponseEntry_Type[] _file;
        #endregion

        #region Public Properties

        public ListFilesResponseEntry_Type[] file
        {
            get { return _file; }
            set { _file = value; }
        }

        #endregion
    }

    [Serializable]
    public class ListFilesResponseEntry_Type
    {
        #region Public Properties

        public DateTime? ReceptionTime { get; set; }

        public string FileName { get; set; }

        public Guid ArchiveId { get; set; }
        
        #endregion
    }

}
