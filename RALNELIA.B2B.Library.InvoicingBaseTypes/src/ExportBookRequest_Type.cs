/*
 * Names an export period by Year and Month, both held as strings rather than numbers.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class ExportBookRequest_Type
    {
        #region Public Properties
        public string Year { get; set; }

        public string Month { get; set; }
        #endregion
    }
}
