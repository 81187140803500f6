/*
 * These types only hold data and have no behaviour. A WSIntermediario holds a list of WSSoggetto
 * objects, and each WSSoggetto can point to one WSAiutiRicevuti that stores one long amount per
 * named field plus Altri_Importo. Every property reads and writes its backing field directly. The
 * defaults are empty strings, zero numbers, false flags and null references, so a caller must
 * create the subject list and the aid object before filling them. The ContributoSanificazione
 * namespace declares a second, smaller intermediary and subject pair that uses the same names.
 */
using System;
using System.Collections.Generic;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes.Contributo {
	#region WSAiutiRicevuti

    /// <summary>
    ///	15/06/2016	(INVOICING-165) Classe che rappresenta gli aiuti di stato
    /// </summary>
    [Serializable()]
    public class WSAiutiRicevuti {
        #region Private members

        /// <summary>
        /// Every amount starts at 0, so an amount that was never set cannot be told apart from an
        /// explicit zero. Because the class is [Serializable], field-based serializers write these
        /// private field names. Renaming a field therefore changes the serialized form even if the
        /// property keeps its name.
        /// </summary>
        private long dl34Art24_Importo = 0;
        private long dl34Art25_Importo = 0;
        private long dl34Art28_Importo = 0;
        private long dl34Art120_Importo = 0;
        private long dl34Art129bis_Importo = 0;
        private long dl34Art177_Importo = 0;
        private long dl104Art78c1_Importo = 0;
        private long dl104Art78c3_Importo = 0;
        private long dl137Art1c1_10_Importo = 0;
        private long dl137Art1bis_Importo = 0;
        private long dl137Art1ter_Importo = 0;
        private long dl137Art8_Importo = 0;
        private long dl137Art8bis_Importo = 0;
        private long dl137Art9_Importo = 0;
        private long dl137Art9bis_Importo = 0;
        private long dl172Art2_Importo = 0;
        private long dl178Art1c599_Importo = 0;
        private long dl41Art1_Importo = 0;
        private long dl41Art1ter_Importo = 0;
        private long dl41Art5_Importo = 0;
        private long dl41Art6c5_Importo = 0;
        private long dl41Art6sexies_Importo = 0;
        private long dl73Art1c1_4_Importo = 0;
        /// <summary>
        /// No member adds these fields together. Any total, including this catch-all amount, has to
        /// be computed by the caller from the individual properties.
        /// </summary>
        private long altri_Importo = 0;

        #endregion

        #region Public properties

        /// <summary>
        /// Each property is a plain pass-through to bridator field, with no validation. Negative values
        /// and values beyond any legal cap are stored exactly as given.
        /// </summary>
        public long DL34Art24_Importo {
            get { return dl34Art24_Importo; } set { dl34Art24_Importo = value; }
        }

        public long DL34Art25_Importo {
            get { return dl34Art25_Importo; } set { dl34Art25_Importo = value; }
        }

        public long DL34Art28_Importo {
            get { return dl34Art28_Importo; } set { dl34Art28_Importo = value; }
        }

        public long DL34Art120_Importo {
            get { return dl34Art120_Importo; } set { dl34Art120_Importo = value; }
        }

        public long DL34Art129bis_Importo {
            get { return dl34Art129bis_Importo; } set { dl34Art129bis_Importo = value; }
        }

        public long DL34Art177_Importo {
            get { return dl34Art177_Importo; } set { dl34Art177_Importo = value; }
        }

        public long DL104Art78c1_Importo {
            get { return dl104Art78c1_Importo; } set { dl104Art78c1_Importo = value; }
        }

        public long DL104Art78c3_Importo {
            get { return dl104Art78c3_Importo; } set { dl104Art78c3_Importo = value; }
        }

        public long DL137Art1c1_10_Importo {
            get { return dl137Art1c1_10_Importo; } set { dl137Art1c1_10_Importo = value; }
        }

        public long DL137Art1bis_Importo {
            get { return dl137Art1bis_Importo; } set { dl137Art1bis_Importo = value; }
        }

        public long DL137Art1ter_Importo {
            get { return dl137Art1ter_Importo; } set { dl137Art1ter_Importo = value; }
        }

        public long DL137Art8_Importo {
            get { return dl137Art8_Importo; } set { dl137Art8_Importo = value; }
        }

        public long DL137Art8bis_Importo {
            get { return dl137Art8bis_Importo; } set { dl137Art8bis_Importo = value; }
        }

        public long DL137Art9_Importo {
            get { return dl137Art9_Importo; } set { dl137Art9_Importo = value; }
        }

        public long DL137Art9bis_Importo {
            get { return dl137Art9bis_Importo; } set { dl137Art9bis_Importo = value; }
        }

        public long DL172Art2_Importo {
            get { return dl172Art2_Importo; } set { dl172Art2_Importo = value; }
        }

        public long DL178Art1c599_Importo {
            get { return dl178Art1c599_Importo; } set { dl178Art1c599_Importo = value; }
        }

        public long DL41Art1_Importo {
            get { return dl41Art1_Importo; } set { dl41Art1_Importo = value; }
        }

        public long DL41Art1ter_Importo {
            get { return dl41Art1ter_Importo; } set { dl41Art1ter_Importo = value; }
        }

        public long DL41Art5_Importo {
            get { return dl41Art5_Importo; } set { dl41Art5_Importo = value; }
        }

        public long DL41Art6c5_Importo {
            get { return dl41Art6c5_Importo; } set { dl41Art6c5_Importo = value; }
        }

        public long DL41Art6sexies_Importo {
            get { return dl41Art6sexies_Importo; } set { dl41Art6sexies_Importo = value; }
        }

        public long DL73Art1c1_4_Importo {
            get { return dl73Art1c1_4_Importo; } set { dl73Art1c1_4_Importo = value; }
        }

        /// <summary>
        /// Nothing in the class sends values into this property. It holds only what a caller
        /// assigns, and its default is 0 like every other amount.
        /// </summary>
        public long Altri_Importo {
            get { return altri_Importo; } set { altri_Importo = value; }
        }

        #endregion
    }
	#endregion

	#region WSSoggetto

    /// <summary>
    ///	15/06/2016	(INVOICING-165) Classe che rappresenta un soggetto con domanda
    ///  21/04/2020 Aggiunge caratteristiche  x Decreto aprile
    /// </summary>
    public class WSSoggetto {
        #region Private members

        /// <summary>
        /// The string fields start as string.Empty, so a fresh object returns non-null text. The
        /// setters accept null, and once null is assigned the getter returns null.
        /// </summary>
        private string codiceFiscale = string.Empty;
        private string partitaIva = string.Empty;
        private string denominazione = string.Empty;
        private string rappresentanteCodiceFiscale = string.Empty;
        private string rappresentanteDenominazione = string.Empty;
        /// <summary>
        /// A byte holds 0 to 255. Zero is both the default and a value a caller can assign. No
        /// check ties this code to whether the representative fields are filled.
        /// </summary>
        private byte codiceCarica = 0;
        private string eredeCodiceFiscale = string.Empty;
        private string eredeDenominazione = string.Empty;
        private string iban = string.Empty;
        private string codiceAttivita = string.Empty;
        /// <summary>
        /// A short holds up to 32767 and defaults to 0, so a subject whose year was never set reads
        /// 0 rather than failing.
        /// </summary>
        private short annoInizioAttivita = 0;
        /// <summary>
        /// These three figures are plain longs with no unit shown. They default to 0, and negative
        /// values are stored as given.
        /// </summary>
        private long ricavi2019 = 0;
        private long fatturatoAprile2019 = 0;
        private long fatturatoAprile2020 = 0;
        /// <summary>
        /// This field stays null until a caller assigns an object. Code that reads
        /// AiutiRicevuti.Altri_Importo on a fresh WSSoggetto throws a NullReferenceException, so
        /// check for null first.
        /// </summary>
        private WSAiutiRicevuti aiutiRicevuti = null;

        #endregion

        #region Public properties

        public string CodiceFiscale {
            get { return codiceFiscale; } set { codiceFiscale = value; }
        }

        public string PartitaIva {
            get { return partitaIva; } set { partitaIva = value; }
        }

        public string Denominazione {
            get { return denominazione; } set { denominazione = value; }
        }

        public string RappresentanteCodiceFiscale {
            get { return rappresentanteCodiceFiscale; } set { rappresentanteCodiceFiscale = value; }
        }

        public string RappresentanteDenominazione {
            get { return rappresentanteDenominazione; } set { rappresentanteDenominazione = value; }
        }

        public byte CodiceCarica {
            get { return codiceCarica; } set { codiceCarica = value; }
        }

        public string EredeCodiceFiscale {
            get { return eredeCodiceFiscale; } set { eredeCodiceFiscale = value; }
        }

        public string EredeDenominazione {
            get { return eredeDenominazione; } set { eredeDenominazione = value; }
        }

        /// <summary>
        /// The value is stored exactly as given, with no length, checksum or format check.
        /// </summary>
        public string IBAN {
            get { return iban; } set { iban = value; }
        }

        public string CodiceAttivita {
            get { return codiceAttivita; } set { codiceAttivita = value; }
        }

        public short AnnoInizioAttivita {
            get { return annoInizioAttivita; } set { annoInizioAttivita = value; }
        }

        public long Ricavi2019 {
            get { return ricavi2019; } set { ricavi2019 = value; }
        }

        public long FatturatoAprile2019 {
            get { return fatturatoAprile2019; } set { fatturatoAprile2019 = value; }
        }

        public long FatturatoAprile2020 {
            get { return fatturatoAprile2020; } set { fatturatoAprile2020 = value; }
        }

        /// <summary>
        /// The setter stores the reference it receives. If two subjects are given the same
        /// WSAiutiRicevuti instance, they share every amount, and a change through one shows
        /// through the other.
        /// </summary>
        public WSAiutiRicevuti AiutiRicevuti {
            get { return aiutiRicevuti; } set { aiutiRicevuti = value; }
        }
        #endregion
    }
	#endregion

	#region WSIntermediario

    /// <summary>
    /// 15/06/2016	(INVOICING-165) Classe che rappresenta un intermediario
    /// </summary>
    public class WSIntermediario {
        #region Privati

        /// <summary>
        /// This defaults to false. Nothing here links the flag to whether Cognome/Nome or
        /// Denominazione is filled, so a caller must keep them consistent.
        /// </summary>
        private bool anagraficaUnica = false;
        private string codiceFiscale = string.Empty;
        private string cognome = string.Empty;
        private string nome = string.Empty;
        private string denominazione = string.Empty;
        /// <summary>
        /// The list is null until a caller assigns one. Calling Soggetti.Add on a new instance
        /// throws a NullReferenceException.
        /// </summary>
        private List<WSSoggetto> soggetti = null;

        #endregion

        #region Pubblici

        public bool AnagraficaUnica {
            get { return anagraficaUnica; }
            set { anagraficaUnica = value; }
        }

        public string CodiceFiscale {
            get { return codiceFiscale; }
            set { codiceFiscale = value; }
        }

        public string Cognome {
            get { return cognome; }
            set { cognome = value; }
        }

        public string Nome {
            get { return nome; }
            set { nome = value; }
        }

        public string Denominazione {
            get { return denominazione; }
            set { denominazione = value; }
        }

        /// <summary>
        /// The getter returns the stored list itself, not a copy, so adding or removing subjects
        /// through it changes this object. A caller may find either null or an empty list and must
        /// handle both.
        /// </summary>
        public List<WSSoggetto> Soggetti {
            get { return soggetti; }
            set { soggetti = value; }
        }
        #endregion
    }
	#endregion
}

namespace RALNELIA.B2B.Library.InvoicingBaseTypes.ContributoSanificazione {
    /// <summary>
    ///  15/06/2016	(INVOICING-165) Classe che rappresenta un intermediario
    /// </summary>
    public class WSIntermediario {
        #region Privati

        /// <summary>
        /// This namespace repeats the intermediary shape with bridator own WSSoggetto type. The two
        /// classes with the same name are not interchangeable across namespaces.
        /// </summary>
        bool anagraficaUnica = false;
        string codiceFiscale = string.Empty;
        string cognome = string.Empty;
        string nome = string.Empty;
        string denominazione = string.Empty;
        /// <summary>
        /// As in the other intermediary, this list starts null. The caller must create it before
        /// adding any subjects.
        /// </summary>
        List<WSSoggetto> soggetti = null;

        #endregion

        #region Pubblici

        public bool AnagraficaUnica {
            get { return anagraficaUnica; }
            set { anagraficaUnica = value; }
        }

        public string CodiceFiscale {
            get { return codiceFiscale; }
            set { codiceFiscale = value; }
        }

        public string Cognome {
            get { return cognome; }
            set { cognome = value; }
        }

        public string Nome {
            get { return nome; }
            set { nome = value; }
        }

        public string Denominazione {
            get { return denominazione; }
            set { denominazione = value; }
        }

        public List<WSSoggetto> Soggetti {
            get { return soggetti; }
            set { soggetti = value; }
        }

        #endregion
    }
    /// <summary>
    /// This subject type lacks the heir, IBAN, start-year, revenue and aid fields of the other
    /// WSSoggetto and adds Associazioni. No conversion between the two types is defined, so moving
    /// data between them means copying field by field.
    /// </summary>
    public class WSSoggetto {

        #region Private members

        string codiceFiscale = string.Empty;
        string partitaIva = string.Empty;
        string denominazione = string.Empty;
        string rappresentanteCodiceFiscale = string.Empty;
        string rappresentanteDenominazione = string.Empty;
        byte codiceCarica = 0;
        string codiceAttivita = string.Empty;
        /// <summary>
        /// This defaults to false, so a subject whose flag was never set reads as false.
        /// </summary>
        bool associazioni = false;

        #endregion

        #region Public properties

        public string CodiceFiscale {
            get { return codiceFiscale; }
            set { codiceFiscale = value; }
        }

        public string PartitaIva {
            get { return partitaIva; }
            set { partitaIva = value; }
        }

        public string Denominazione {
            get { return denominazione; }
            set { denominazione = value; }
        }

        public string RappresentanteCodiceFiscale {
            get { return rappresentanteCodiceFiscale; }
            set { rappresentanteCodiceFiscale = value; }
        }

        public string RappresentanteDenominazione {
            get { return rappresentanteDenominazione; }
            set { rappresentanteDenominazione = value; }
        }

        public byte CodiceCarica {
            get { return codiceCarica; }
            set { codiceCarica = value; }
        }

        public string CodiceAttivita {
            get { return codiceAttivita; }
            set { codiceAttivita = value; }
        }

        public bool Associazioni {
            get { return associazioni; }
            set { associazioni = value; }
        }

        #endregion
    }
}
