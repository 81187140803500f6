using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class FileIdentifierResponseEntry_TypeV3
    {
        #region Public Properties

        /// <summary>
        /// Filename together with bridator content carried as a string rather than as bytes.
        /// </summary>
        public string Filename { get; set; }

        public string Content { get; set; }  
        #endregion
    }
}
