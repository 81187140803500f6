/*
 * Serializable holder that pairs a Person_Type seller with a string identifier, both exposed as
 * plain read-write properties.
 */
namespace RALNELIA.B2B.Library.InvoicingBaseTypes {
    
    [System.SerializableAttribute()]
    public class Filename_Type {
        private Person_Type _seller;
        
        private string _id;

        /// <summary>
        /// Both setters store the value unchanged, so null or empty values are kept as given.
        /// </summary>
        public Person_Type Seller {
            get {
                return this._seller;
            }
            set {
                this._seller = value;
            }
        }

        public string Id {
            get {
                return this._id;
            }
            set {
                this._id = value;
            }
        }
    }
}
