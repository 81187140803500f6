/*
 * Asks for the files of a recipient, given as a Person_Type, within a nullable date range. It also
 * carries a Registered flag that is false unless set.
 */
#region Imports

using System;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ListFilesRequest_Type
    {
        #region Public Properties

        public Person_Type Recipient { get; set;}

        public DateTime? From { get; set;}

        public DateTime? To { get; set;}
        
        public bool Registered { get; set;}
        
        #endregion
    }
}
