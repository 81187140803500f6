using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Receipt file name with bridator content as a string.
    /// </summary>
    [Serializable]
    public class GetReceiptsResponseEntry_Type
    {
        public string FileName { get; set; }

        public string Content { get; set; }  
    }
}
