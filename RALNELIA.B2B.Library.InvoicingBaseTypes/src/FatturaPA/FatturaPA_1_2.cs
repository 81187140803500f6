using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;
using System.Xml.Schema;
using System.Security.Cryptography.X509Certificates;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA
{
    using System.Xml.Serialization;

    #region Tipi Enumerativi

    [Serializable()]
    [XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum TipoCassaType
    {
        /// <remarks/>
        TC01,

        /// <remarks/>
        TC02,

        /// <remarks/>
        TC03,

        /// <remarks/>
        TC04,

        /// <remarks/>
        TC05,

        /// <remarks/>
        TC06,

        /// <remarks/>
        TC07,

        /// <remarks/>
        TC08,

        /// <remarks/>
        TC09,

        /// <remarks/>
        TC10,

        /// <remarks/>
        TC11,

        /// <remarks/>
        TC12,

        /// <remarks/>
        TC13,

        /// <remarks/>
        TC14,

        /// <remarks/>
        TC15,

        /// <remarks/>
        TC16,

        /// <remarks/>
        TC17,

        /// <remarks/>
        TC18,

        /// <remarks/>
        TC19,

        /// <remarks/>
        TC20,

        /// <remarks/>
        TC21,

        /// <remarks/>
        TC22,
    }

    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum ModalitaPagamentoType
    {
        /// <remarks/>
        MP01,

        /// <remarks/>
        MP02,

        /// <remarks/>
        MP03,

        /// <remarks/>
        MP04,

        /// <remarks/>
        MP05,

        /// <remarks/>
        MP06,

        /// <remarks/>
        MP07,

        /// <remarks/>
        MP08,

        /// <remarks/>
        MP09,

        /// <remarks/>
        MP10,

        /// <remarks/>
        MP11,

        /// <remarks/>
        MP12,

        /// <remarks/>
        MP13,

        /// <remarks/>
        MP14,

        /// <remarks/>
        MP15,

        /// <remarks/>
        MP16,

        /// <remarks/>
        MP17,

        /// <remarks/>
        MP18,

        /// <remarks/>
        MP19,

        /// <remarks/>
        MP20,

        /// <remarks/>
        MP21,

        /// <remarks/>
        MP22,

        /// <remarks/>
        MP23,
    }

    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum RegimeFiscaleType
    {
        /// <remarks/>
        RF01,

        /// <remarks/>
        RF02,

        /// <remarks/>
        RF04,

        /// <remarks/>
        RF05,

        /// <remarks/>
        RF06,

        /// <remarks/>
        RF07,

        /// <remarks/>
        RF08,

        /// <remarks/>
        RF09,

        /// <remarks/>
        RF10,

        /// <remarks/>
        RF11,

        /// <remarks/>
        RF12,

        /// <remarks/>
        RF13,

        /// <remarks/>
        RF14,

        /// <remarks/>
        RF15,

        /// <remarks/>
        RF16,
        
        /// <remarks/>
        RF17,

        /// <remarks/>
        RF19,

        /// <remarks/>
        RF18
    }

	/// <remarks/>
	[Serializable()]
	[XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")]
	[GeneratedCode("xsd", 
				   "2.0.50727.3038")]
	public enum TipoDocumentoType
	{
		/// <remarks/>
		TD01,

		/// <remarks/>
		TD02,

		/// <remarks/>
		TD03,

		/// <remarks/>
		TD04,
		
		/// <remarks/>
		TD05,

		/// <remarks/>
		TD06,

		/// <remarks/>
		TD16,

		/// <remarks/>
		TD17,

		/// <remarks/>
		TD18,

		/// <remarks/>
		TD19,
	
		/// <remarks/>
		TD20,

		/// <remarks/>
		TD21,

		/// <remarks/>
		TD22,

		/// <remarks/>
		TD23,

		/// <remarks/>
		TD24,

		/// <remarks/>
		TD25,

		/// <remarks/>
		TD26,

		/// <remarks/>
        TD27,

        /// <remarks/>
        TD28
    }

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
    
	/// <remarks/>
	[Serializable()]
	[XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")]
	[GeneratedCode("xsd", 
				   "2.0.50727.3038")]
	public enum TipoRitenutaType
    {
        /// <remarks/>
		RT01,
		
		/// <remarks/>
        RT02,

        /// <remarks/>
		RT03,

        /// <remarks/>
        RT04,

        /// <remarks/>
        RT05,

        /// <remarks/>
        RT06
	}
	
    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum NaturaType
    {
        /// <remarks/>
        N1,

        /// <remarks/>
        N2,

        /// <remarks/>
        [XmlEnum("N2.1")]
        N21,

        /// <remarks/>
        [XmlEnum("N2.2")]
        N22,

        /// <remarks/>
        N3,

        /// <remarks/>
        [XmlEnum("N3.1")]
        N31,

        /// <remarks/>
        [XmlEnum("N3.2")]
        N32,

        /// <remarks/>
        [XmlEnum("N3.3")]
        N33,

        /// <remarks/>
        [XmlEnum("N3.4")]
        N34,

        /// <remarks/>
        [XmlEnum("N3.5")]
        N35,

        /// <remarks/>
        [XmlEnum("N3.6")]
        N36,

        /// <remarks/>
        N4,

        /// <remarks/>
        N5,

        /// <remarks/>
        N6,

        /// <remarks/>
        [XmlEnum("N6.1")]
        N61,

        /// <remarks/>
        [XmlEnum("N6.2")]
        N62,

        /// <remarks/>
        [XmlEnum("N6.3")]
        N63,

        /// <remarks/>
        [XmlEnum("N6.4")]
        N64,

        /// <remarks/>
        [XmlEnum("N6.5")]
        N65,

        /// <remarks/>
        [XmlEnum("N6.6")]
        N66,

        /// <remarks/>
        [XmlEnum("N6.7")]
        N67,

        /// <remarks/>
        [XmlEnum("N6.8")]
        N68,

        /// <remarks/>
        [XmlEnum("N6.9")]
        N69,

        /// <remarks/>
        N7,
    }

    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace = "http://www.w3.org/2000/09/xmldsig#", IncludeInSchema = false)]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum ItemsChoiceType4
    {
        /// <remarks/>
        [XmlEnum(Name = "##any:")]
        Item,

        /// <remarks/>
        KeyName,

        /// <remarks/>
        KeyValue,

        /// <remarks/>
        MgmtData,

        /// <remarks/>
        PGPData,

        /// <remarks/>
        RetrievalMethod,

        /// <remarks/>
        SPKIData,

        /// <remarks/>
        X509Data,
    }

    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2", IncludeInSchema = false)]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum ItemsChoiceType
    {
        /// <remarks/>
        [XmlEnum(":Cognome")]
        Cognome,

        /// <remarks/>
        [XmlEnum(":Denominazione")]
        Denominazione,

        /// <remarks/>
        [XmlEnum(":Nome")]
        Nome,
    }
    
    /// <remarks/>
    [Serializable()]
    [XmlType(Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2", IncludeInSchema = false)]
    [GeneratedCode("xsd", 
                   "2.0.50727.3038")]
    public enum ItemsChoiceType1
    {
        /// <remarks/>
        [XmlEnum(":Cognome")]
        Cognome,

        /// <remarks/>
        [XmlEnum(":Denominazione")]
        Denominazione,

        /// <remarks/>
        [XmlEnum(":Nome")]
        Nome,
    }

    #endregion
}
