/*
 * Requests errors within a From/To range. Both bounds are nullable DateTime, so either one can be
 * null.
 */
#region Imports

using System;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ListErrorsRequest_Type
    {
        #region Public Properties

        public DateTime? From { get; set;}

        public DateTime? To { get; set;}
        
        #endregion
    }
}
