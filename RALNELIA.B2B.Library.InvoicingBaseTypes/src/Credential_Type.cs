/*
 * Holds a username and password pair as plain strings.
 */
using System;

namespace RALNELIA.B2B.Library.InvoicingBaseTypes
{
    [Serializable]
    public class Credential_Type
    {
        public string Username { get; set; }

        public string Password { get; set; }
    }
}
