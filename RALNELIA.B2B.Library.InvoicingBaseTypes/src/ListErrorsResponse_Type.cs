/*
 * Returns an array of error entries. Each entry gives an archive id, file name, optional date,
 * category, activity and error text.
 */
#region Imports

using System;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ListErrorsResponse_Type
    {
        #region Public Properties

        public DetailErrorResponse_Type[] Errors { get; set; }
        #endregion
    }

    public class DetailErrorResponse_Type
    {
        #region Public Properties
        /// <summary>
        /// ArchiveId is a string here, while other types in this library hold it as a Guid. Any
        /// conversion between the two is up to the caller.
        /// </summary>
        public string ArchiveId { get; set; }

        public string FileName { get; set; }

        public DateTime? Date { get; set; }

        public CategoryTypeStatus Category { get; set; }

        public string Activity { get; set; }

        public string Error { get; set; }
        
        #endregion
    }
}
