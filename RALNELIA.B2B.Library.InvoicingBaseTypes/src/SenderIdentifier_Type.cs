using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    /// <summary>
    /// Identificativo del soggetto (codice paese o codice fiscale / partita IVA): si scambia e si
    /// assegna come testo, in entrambe le direzioni.
    /// </summary>
    [Serializable]
    public struct SenderIdentifier_Type
    {
        private readonly string _value;

        public SenderIdentifier_Type(string value)
        {
            _value = value;
        }

        public static implicit operator string(SenderIdentifier_Type identifier)
        {
            return identifier._value;
        }

        public static implicit operator SenderIdentifier_Type(string value)
        {
            return new SenderIdentifier_Type(value);
        }

        public override string ToString()
        {
            return _value;
        }
    }
}
