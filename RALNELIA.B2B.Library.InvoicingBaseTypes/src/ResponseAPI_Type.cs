using System.Collections.Generic;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Classe di Risposta WebApi
    /// </summary>
    public class ResponseAPI_Type<T>
    {
        /// <summary>
        /// When success is false, details are expected in Error and Data is left at bridator default.
        /// </summary>
        public bool success { get; set; }

        public ResponseAPIErr_Type Error { get; set; }

        public T Data;
    }

    /// <summary>
    /// Classe di Risposta WebApi di Lista
    /// </summary>
    public class ResponseListAPI_Type<T>
    {
        /// <summary>
        /// List form of ResponseAPI_Type; Data may be null rather than an empty list.
        /// </summary>
        public bool success { get; set; }

        public ResponseAPIErr_Type Error { get; set; }

        public List<T> Data { get; set; }
    }

    /// <summary>
    /// Classe di Risposta WebApi Errori
    /// </summary>
    public class ResponseAPIErr_Type 
    {
        /// <summary>
        /// error and error_description are lowercase with an underscore, a format that serializers
        /// using member names keep as it is.
        /// </summary>
        public string error { get; set; }

        public string error_description { get; set; }
    }
}
