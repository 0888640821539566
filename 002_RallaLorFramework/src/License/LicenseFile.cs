namespace RallaLor.Framework.License
{
    /// <summary>
    /// Inhalt einer Lizenzdatei: die Lizenz als XML und ihre Signatur, beide Base64.
    /// </summary>
    public class LicenseFile
    {
        private string licenseData;
        private string signature;

        public string LicenseData
        {
            get
            {
                return this.licenseData;
            }
            set
            {
                this.licenseData = value;
            }
        }

        public string Signature
        {
            get
            {
                return this.signature;
            }
            set
            {
                this.signature = value;
            }
        }
    }
}
