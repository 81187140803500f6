namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Holds an access token with bridator type and lifetime; expires_in is kept as a string, so callers
    /// must parse it before doing any time arithmetic.
    /// </summary>
    public class Token_Type
    {
        public string access_token { get; set; }
        public string token_type { get; set; }
        public string expires_in { get; set; }
        
        public string UrlWS { get; set; }
    }
}
