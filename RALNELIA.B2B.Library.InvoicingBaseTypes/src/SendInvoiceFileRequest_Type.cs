/*
 * Holds the file bytes and name together with a send mode and an additional-info map. The
 * constructor creates that map, so callers can add entries straight away.
 */
#region Imports

using System;
using System.Collections.Generic;

#endregion

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Request to send an invoice file together with bridator send mode.
    /// </summary>
    [Serializable]
    public class SendInvoiceFileRequest_Type
    {
        #region Private Variables

        private String _filename;
        private byte[] _file;

        #endregion

        #region Public Properties

        /// <summary>
        /// SendMode has no default assigned, so it holds the enum's zero value unless set.
        /// </summary>
        public SendMode_Type SendMode { get; set;}

        public Dictionary<string,string> AdditionalInfo { get; set;}
        
        public String filename
        {
            get { return _filename; }
            set { _filename = value; }
        }

        public byte[] file
        {
            get { return _file; }
            set { _file = value; }

        }
        #endregion
        #region Constructor
        /// <summary>
        /// Costruttore
        /// </summary>
        public SendInvoiceFileRequest_Type()
        {
            // Creating the dictionary here means AdditionalInfo is non-null after construction and
            // callers can Add to it directly. Its public setter can still replace it, including
            // with null.
            AdditionalInfo = new Dictionary<string, string>();
        }
        #endregion
    }
}
