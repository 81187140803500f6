/*
 * Carries one bulk-import outcome: a numeric status code, a CSV row number, an imported row number
 * and free-text details.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class BulkImportResponse_Type
    {
        public int statusCode { get; set;}
        
        public int csvRow { get; set; }
        
        public int importedRow { get; set; }
        
        public string details { get; set; }
    }
}
