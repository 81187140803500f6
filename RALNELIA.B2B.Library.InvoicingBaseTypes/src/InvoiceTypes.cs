/*
 * These are invoice enumerations: direction, download status, export and archive state, the XML
 * file lifecycle, send mode and send result, and identity document type. Most members carry
 * explicit numbers, so a stored or transmitted integer maps to a member by its number, and
 * renumbering or inserting a member changes how existing data is read. The Description attributes
 * from System.ComponentModel attach Italian labels that can be read by reflection.
 */
using System;
using System.Security.Cryptography.X509Certificates;
using System.ComponentModel;
using System.Security.Cryptography;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    #region CategoryTypeStatus

    /// <summary>
    /// Undefined is 0, so default(CategoryTypeStatus), which is the value of any unassigned field,
    /// reads as Undefined.
    /// </summary>
    public enum CategoryTypeStatus
    {
        Undefined = 0,
        Active = 1,
        Passive = 2
    }

    #endregion

    #region DownloadedStatus

    public enum DownloadedStatus
    {
        /// <summary>
        /// Because Undefined is -1, default(DownloadedStatus) is 0, which is NotDownloaded. A field
        /// that was never assigned therefore reads as NotDownloaded, not Undefined.
        /// </summary>
        Undefined = -1,
        NotDownloaded = 0,
        AccountingDownloaded = 1,
        StoreDownloaded = 2,
        ClientB2BDownloaded = 3,
        SoftwareHouseDownloaded = 4
    }

    #endregion

    #region ExportState

    /// <summary>
    /// None is 0 and so is the default. The remaining states are numbered 1 to 4 in declaration
    /// order.
    /// </summary>
    public enum ExportState
    {
        None = 0,
        Pending = 1,
        Processing = 2,
        Completed = 3,
        Downloaded = 4
    }

    #endregion

    #region FileArchiveState_Type

    public enum FileArchiveState_Type
    {
        /// <summary>
        /// The Description texts are the Italian labels shown for each state. Changing a member's
        /// name leaves bridator label untouched, and the reverse also holds.
        /// </summary>
        [Description("Non conservato")]
        None = 0,
        [Description("Conservazione in corso")]
        Archiving = 1,
        [Description("Conservato")]
        Archived = 2
    }

    #endregion

    #region XmlFileState_Type

    /// <summary>
    /// Up to SendError, each working state is odd and is followed by its error state on the next
    /// even number (Uploading 1 and UploadError 2, through Sending 13 and SendError 14). From 15
    /// onward the states are no longer paired.
    /// </summary>
    public enum XmlFileState_Type
    {
        [Description("None")]
        None = 0,
        [Description("Upload in corso")]
        Uploading = 1,
        [Description("Errore nell'upload")]
        UploadError = 2,
        [Description("Estrazione XML da file ZIP in corso")]
        Splitting = 3,
        [Description("Errore nell'estrazione XML da file ZIP")]
        SplitError = 4,
        [Description("Controllo formale del file e dei contenuti")]
        Validating = 5,
        [Description("Errore durante il controllo formale del file e dei contenuti")]
        ValidationError = 6,
        [Description("Lettura ed estrazione dei dati delle fatture in corso")]
        ExtractingMetadata = 7,
        [Description("Errore nella lettura ed estrazione dei dati delle fatture")]
        ExtractMetadataError = 8,
        [Description("Firma in corso")]
        Signing = 9,
        [Description("Errore durante le operazioni di firma")]
        SignError = 10,
        [Description("Compressione dei file in corso per invio allo SdI")]
        Merging = 11,
        [Description("Errore durante la compressione dei file per invio allo SdI")]
        MergeError = 12,
        [Description("Invio allo SdI in corso")]
        Sending = 13,
        [Description("Errore durante l'invio allo SdI")]
        SendError = 14,
        [Description("Documento in attesa di esito dallo SdI")]
        WaitingReceipt = 15,
        [Description("Notifica di avvenuta consegna")]
        Delivered = 16,
        [Description("Notifica di scarto")]
        Rejected = 17,
        [Description("Notifica di mancata consegna")]
        DeliveryFailure = 18,
        [Description("Documento importato ma non inviato allo SdI")]
        Imported = 19,
        [Description("Fattura passiva ricevuta dallo SdI")]
        Received = 20,
        /// <summary>
        /// Still declared, even though bridator label marks it as unused, so that value 21 keeps bridator
        /// meaning and the values after it do not shift.
        /// </summary>
        [Description("Non utilizzato")]
        Validated = 21,
        [Description("Accettata")]
        AcceptedByClient = 22,
        [Description("Rifiutata")]
        RejectedByClient = 23,
        [Description("Accettata per decorrenza termini")]
        OutOfTime = 24,
        [Description("Mancata consegna finale")]
        SendedNotDelivered = 25
    }

    #endregion

    #region ListFilesResponse_State

    /// <summary>
    /// These members have no explicit values, so they take 0, 1 and 2 in declaration order.
    /// Reordering them changes the number each one maps to.
    /// </summary>
    public enum ListFilesResponseState_Type
    {
        NONE,
        ACCEPT,
        REJECT
    }

    #endregion

    #region Format_Type

    public enum Format_Type
    {
        Xml = 0,
        P7m = 1,
        P7mOrXml = 2
    }

    #endregion

    #region Format_TypeV3

    /// <summary>
    /// This enum mirrors Format_Type in names and numbers but is a separate type, so converting
    /// needs a cast by value. For example, (Format_TypeV3)Format_Type.P7m gives P7m because both
    /// are 1.
    /// </summary>
    public enum Format_TypeV3
    {
        Xml = 0,
        P7m = 1,
        P7mOrXml = 2
    }

    	#endregion

	#region SendMode_Type

	public enum SendMode_Type
    {
        Single = 0,
        Archive = 1,
        INNERSENDING = 2
    }

	#endregion

	#region SendInvoiceFileResult_Type

	/// <summary>
	/// OK is 0, so default(SendInvoiceFileResult_Type), the value of an unset result, reads as OK.
	/// </summary>
	public enum SendInvoiceFileResult_Type
    {
        OK = 0,
        ZIPNAME_NOT_BOOKED = 1,
        FILENAME_NOT_BOOKED = 2,
        ZIPNAME_ALREADY_USED = 3,
        FILENAME_ALREADY_USED = 4,
        INVALID_FILE = 5,
        INVALID_FILENAME = 6,
        ZIP_FILES_EXCEDED = 7,
        FILE_NULL = 8,
        INVALID_SEND_MODE = 9
    }

    #endregion

    #region TipoDocumento

    /// <summary>
    /// Nullo is 0, so a TipoDocumento field that was never assigned reads as Nullo.
    /// </summary>
    public enum TipoDocumento
    {
        Nullo = 0,
        CartaIdentita = 1,
        Passaporto = 2,
        Patente = 3,
        Altro = 4
    }

    #endregion
}
