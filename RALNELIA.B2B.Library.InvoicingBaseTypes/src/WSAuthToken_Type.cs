#region Imports

using System;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Username paired with bridator token.
    /// </summary>
    [Serializable]
    public class WSAuthToken_Type
    {
        #region Property

        public String Username { get; set;}

        public String Token { get; set;}
        #endregion
    }
}
