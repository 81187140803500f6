/*
 * Picks one of two XSL stylesheets and opens it from the assembly's embedded resources. The
 * constructor fixes the sheet kind. StyleName maps that kind to a file name, and StyleStream
 * builds the resource name from the type's namespace and that file name.
 */
using System.IO;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Fogli di Stile
    /// </summary>
    public class StyleSheet_Type
    {
        /// <summary>
        /// The Ministeriale initializer is always overwritten, because the only constructor assigns
        /// objSheet.
        /// </summary>
        private StyleSheet_Type.Sheet_Type _objSheet = StyleSheet_Type.Sheet_Type.Ministeriale;

        public StyleSheet_Type(StyleSheet_Type.Sheet_Type objSheet)
        {
            _objSheet = objSheet;

        }
        /// <summary>
        /// Nome del Foglio di Stile
        /// </summary>
        public string StyleName
        {
            get
            {
                // Any value besides the two named members, such as an integer cast to Sheet_Type,
                // leaves this empty.
                string strDefault = "";
                if (_objSheet == StyleSheet_Type.Sheet_Type.Assosoftware)
                    strDefault = "AssoSoftware.xsl";
                else if (_objSheet == StyleSheet_Type.Sheet_Type.Ministeriale)
                    strDefault = "FatturaPa.xsl";

                return strDefault;
            }
        }
        /// <summary>
        /// Stream del Foglio di stile
        /// </summary>
        public Stream StyleStream
        {
            get
            {

                // The resource name is the namespace, then ".FogliDiStile.", then StyleName.
                // GetManifestResourceStream returns null when no such resource exists, and each
                // call opens a new stream that the caller should dispose. GetType() uses the
                // runtime type, so a subclass would look in its own assembly and namespace.
                return this.GetType().Assembly.GetManifestResourceStream(string.Format("{0}.FogliDiStile.{1}", this.GetType().Namespace, this.StyleName));

            }
        }

        public enum Sheet_Type
        {
            Assosoftware,
            Ministeriale
        }
    }

}
