/*
 * Wraps a single FileArchiveState_Type value as a serializable result object.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class FileArchiveStateResult_Type
    {
        public FileArchiveState_Type State { get; set; }
    }
}
