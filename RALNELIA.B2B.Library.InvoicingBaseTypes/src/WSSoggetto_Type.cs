/*
 * Holds one subject's tax code, VAT number, name and representative, a transfer year, three
 * amounts and a document type and number. Strings start empty and numbers start at zero.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class WSSoggetto_Type
    {
        private string codiceFiscale = string.Empty;
        public string CodiceFiscale
        {
            get { return codiceFiscale; }
            set { codiceFiscale = value; }
        }

        private string partitaIva = string.Empty;
        public string PartitaIva
        {
            get { return partitaIva; }
            set { partitaIva = value; }
        }

        private string denominazione = string.Empty;
        public string Denominazione
        {
            get { return denominazione; }
            set { denominazione = value; }
        }

        private string rappresentanteCodiceFiscale = string.Empty;
        public string RappresentanteCodiceFiscale
        {
            get { return rappresentanteCodiceFiscale; }
            set { rappresentanteCodiceFiscale = value; }
        }

        private string rappresentanteDenominazione = string.Empty;
        public string RappresentanteDenominazione
        {
            get { return rappresentanteDenominazione; }
            set { rappresentanteDenominazione = value; }
        }

        /// <summary>
        /// Year is held as an int and is 0 when not set.
        /// </summary>
        private int annoTrasferimento = 0;
        public int AnnoTrasferimento
        {
            get { return annoTrasferimento; }
            set { annoTrasferimento = value; }
        }

        /// <summary>
        /// These amounts are long integers, so they hold whole values only. Any fractional part
        /// must be dropped or scaled by the caller before assignment.
        /// </summary>
        private long volumeAffari = 0;
        public long VolumeAffari
        {
            get { return volumeAffari; }
            set { volumeAffari = value; }
        }

        private long ivaDebito = 0;
        public long IvaDebito
        {
            get { return ivaDebito; }
            set { ivaDebito = value; }
        }

        private long ivaCredito = 0;
        public long IvaCredito
        {
            get { return ivaCredito; }
            set { ivaCredito = value; }
        }

        /// <summary>
        /// Defaults explicitly to TipoDocumento.Nullo, so compare against Nullo to detect an unset
        /// document type.
        /// </summary>
        private TipoDocumento tipoDocumento = TipoDocumento.Nullo;
        /// <summary>
        /// The property shares its name with its enum type. C# still resolves TipoDocumento.Nullo
        /// above to the enum member.
        /// </summary>
        public TipoDocumento TipoDocumento
        {
            get { return tipoDocumento; }
            set { tipoDocumento = value; }
        }

        private string numeroDocumento = string.Empty;
        public string NumeroDocumento
        {
            get { return numeroDocumento; }
            set { numeroDocumento = value; }
        }
    }
}
