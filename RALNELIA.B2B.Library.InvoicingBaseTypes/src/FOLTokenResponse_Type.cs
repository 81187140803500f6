using System;
using System.Xml.Serialization;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes {
    /// <summary>
    /// Contiene i dati del token FOL
    /// </summary>
    [Serializable]
    public class FOLTokenResponse_Type {

        /// <summary>
        /// Either token or details is expected to be filled in, depending on the outcome.
        /// </summary>
        public string token { get; set; }

        public string details { get; set; }
    }
}
