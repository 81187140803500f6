/*
 * Describes a bulk-import upload as raw file bytes, tagged as customers or articles, with a
 * consultant VAT string and a VAT-check flag.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class BulkImport_Type
    {
        public enum BulkImportDataType
        {
            CUSTOMERS,
            ARTICLES
        }

        public string consultantVat { get; set; }

        public BulkImportDataType dataType { get; set; }

        public bool checkVat { get; set; }

        public byte[] file { get; set;}
    }
}
