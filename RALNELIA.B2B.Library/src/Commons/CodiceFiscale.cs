using System;

namespace RALNELIA.B2B.Library.Commons
{
    /// <summary>
    /// Controllo del carattere di controllo di partita IVA e codice fiscale italiani
    /// </summary>
    public static class CodiceFiscale
    {
        // Valori dei caratteri in posizione dispari (1a, 3a, ...) del codice fiscale: 0-9 poi A-Z
        private static readonly int[] _valoriDispari = { 1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23 };

        /// <summary>
        /// True se la partita IVA ha 11 cifre e l'ultima è la cifra di controllo delle prime dieci
        /// </summary>
        public static bool PartitaIvaPari(string partitaIva)
        {
            if (partitaIva == null || partitaIva.Length != 11)
                return false;

            int somma = 0;
            for (int i = 0; i < 11; i++)
            {
                if (partitaIva[i] < '0' || partitaIva[i] > '9')
                    return false;
                int cifra = partitaIva[i] - '0';
                if (i % 2 == 1)
                {
                    cifra *= 2;
                    if (cifra > 9) cifra -= 9;
                }
                somma += cifra;
            }

            return somma % 10 == 0;
        }

        /// <summary>
        /// Un codice di 11 caratteri è controllato come partita IVA, uno di 16 come codice fiscale di
        /// persona fisica (anche omocodico); ogni altra lunghezza non è valida
        /// </summary>
        public static bool CodiceFiscalePartitaIvaPari(string codiceFiscale)
        {
            if (codiceFiscale == null)
                return false;

            string codice = codiceFiscale.Trim().ToUpperInvariant();
            if (codice.Length == 11)
                return PartitaIvaPari(codice);
            if (codice.Length != 16)
                return false;

            int somma = 0;
            for (int i = 0; i < 15; i++)
            {
                char c = codice[i];
                int indice;
                if (c >= '0' && c <= '9')
                    indice = c - '0';
                else if (c >= 'A' && c <= 'Z')
                    indice = c - 'A';
                else
                    return false;

                // la posizione 1 (indice 0) è dispari; le cifre valgono come le lettere A-J
                somma += (i % 2 == 0) ? _valoriDispari[indice] : indice;
            }

            return codice[15] == (char)('A' + somma % 26);
        }
    }
}
