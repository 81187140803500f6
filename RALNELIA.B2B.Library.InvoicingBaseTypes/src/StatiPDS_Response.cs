/*
 * Holds four integer status codes as public fields, named for B2B, PA, FOL and NSO.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class StatiPDS_Response
    {
        public int StatoB2B;
        
        public int StatoPA;
        
        public int StatoFOL;

        public int StatoNSO;
    }
}
