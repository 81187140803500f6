/*
 * Adds a document type string to the year-and-number invoice key. Unlike Invoice_Type, this class
 * has no Serializable attribute.
 */
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    public class Invoice_TypeV2
    {
        #region Private Variables

        private string _year;
        private string _number;
        private string _documentType;
        
        #endregion

        #region Public Properties

        public string Year
        {
            get { return _year; }
            set { _year = value; }
        }

        public string Number
        {
            get { return _number; }
            set { _number = value; }
        }

        /// <summary>
        /// This property is named documentType in lower camel case, unlike Year and Number. Any
        /// serializer that uses member names will emit it with that spelling.
        /// </summary>
        public string documentType
        {
            get { return _documentType; }
            set { _documentType = value; }
        }

        #endregion

    }
}
