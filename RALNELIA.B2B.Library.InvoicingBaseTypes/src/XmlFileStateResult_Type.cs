/*
 * Pairs an XmlFileState_Type state with an error description.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class XmlFileStateResult_Type
    {
        public XmlFileState_Type State { get; set; }

        public String ErrorDescription { get; set; }
        #region Constructor
        /// <summary>
        /// Costruttore
        /// </summary>
        public XmlFileStateResult_Type()
        {
            // The constructor sets None and an empty string, so a new result never starts with a
            // null description.
            State = XmlFileState_Type.None;
            ErrorDescription = string.Empty;
        }
        #endregion
    }
}
