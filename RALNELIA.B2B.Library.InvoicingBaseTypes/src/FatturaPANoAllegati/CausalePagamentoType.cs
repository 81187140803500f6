using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati
{
    #region Tipi Enumerativi

    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum CausalePagamentoType
    {
        /// <remarks/>
        A,

        /// <remarks/>
        B,

        /// <remarks/>
        C,

        /// <remarks/>
        D,

        /// <remarks/>
        E,

        /// <remarks/>
        G,

        /// <remarks/>
        H,

        /// <remarks/>
        I,

        /// <remarks/>
        L,

        /// <remarks/>
        M,

        /// <remarks/>
        N,

        /// <remarks/>
        O,

        /// <remarks/>
        P,

        /// <remarks/>
        Q,

        /// <remarks/>
        R,

        /// <remarks/>
        S,

        /// <remarks/>
        T,

        /// <remarks/>
        U,

        /// <remarks/>
        V,

        /// <remarks/>
        W,

        /// <remarks/>
        X,

        /// <remarks/>
        Y,

        /// <remarks/>
        Z,

        /// <remarks/>
        L1,

        /// <remarks/>
        M1,

        /// <remarks/>
        M2,

        /// <remarks/>
        O1,

        /// <remarks/>
        V1,

        /// <remarks/>
        ZO
    }

    #endregion
}
