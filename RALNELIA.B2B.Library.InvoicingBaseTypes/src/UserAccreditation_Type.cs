/*
 * Flat record of a user's registration data: VAT numbers, tax code, person or company name, client
 * type, postal address and contact details, all as strings. Nothing is defaulted or checked here,
 * so every property is null until assigned.
 */
using System;
namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class UserAccreditation_Type
    {
        #region Public Properties

        public string PartitaIvaProfessionista { get; set; }

        public string CodiceFiscale { get; set; }

        public string PartitaIva { get; set; }

        public string Nome { get; set; }

        public string Cognome { get; set; }

        public string Denominazione { get; set; }

        public string TipoClienteB2B { get; set; }

        public string Indirizzo { get; set; }

        public string Civico { get; set; }

        public string Cap { get; set; }

        public string Comune { get; set; }

        public string Provincia { get; set; }

        public string Nazione { get; set; }

        public string Email { get; set; }

        public string Telefono { get; set; }

        public string Fax { get; set; }

        #endregion

    }
}
