/*
 * Holds the UsernameServizio and Alias strings, sent together as one serializable payload.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class DataCreaUtenteAzienzaB2B_Type
    {
        #region Public Properties
        public string UsernameServizio { get; set; }

        public string Alias { get; set; }
        #endregion
    }
}
