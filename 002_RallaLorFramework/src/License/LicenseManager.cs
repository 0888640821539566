/*
 * Signs license objects with RSA and verifies them again. A license object is XML-serialized,
 * encoded as UTF-16 bytes and signed with the private key using SHA1. The data and signature are
 * stored base64 in a LicenseFile, which is itself written as XML. Loading reverses this: the file
 * is deserialized, both parts are base64-decoded, the signature is checked against the public key,
 * and only then is the data deserialized as the requested type. Keys are held as RSA XML strings,
 * set by CreateNewKeyPair, the properties or the Load methods.
 */
using System;
using System.Text;
using System.Security.Cryptography;
using System.IO;
using System.Xml.Serialization;

namespace RallaLor.Framework.License
{
    public class LicenseManager
    {
        /// <summary>
        /// RSA key XML that includes the private parameters and is used for signing; publicKey is
        /// used for verification.
        /// </summary>
        private string privateKey;
        private string publicKey;
        
        public void CreateNewKeyPair()
        {
            RSACryptoServiceProvider provider = new RSACryptoServiceProvider();
            // true includes the private parameters; false writes only the public modulus and
            // exponent.
            privateKey = provider.ToXmlString(true);
            publicKey = provider.ToXmlString(false);
        }

        #region Properties

        public string PrivateKey
        {
            get
            {
                return this.privateKey;
            }
            set
            {
                this.privateKey = value;
            }
        }

        public string PublicKey
        {
            get
            {
                return this.publicKey;
            }
            set
            {
                this.publicKey = value;
            }
        }
        #endregion


        /// <summary>
        /// Schlüssel-Dateien auf die Festplatte speichern
        /// </summary>
        /// <param name="filename"></param>
        public void SavePrivateKey(string filename)
        {
            // StreamWriter creates or overwrites the file.
            using (TextWriter tw = new StreamWriter(filename))
            {
                tw.Write(this.privateKey);
            }
        }

        public void SavePublicKey(string filename)
        {
            using (StreamWriter tw = new StreamWriter(filename))
            {
                tw.Write(this.publicKey);
            }
        }

        public void LoadPrivateKey(string filename)
        {
            using (StreamReader tw = new StreamReader(filename))
            {
                this.privateKey = tw.ReadToEnd();
                // Private key XML also contains the public parameters, so the same string serves
                // CheckSignature after loading only a private key.
                this.publicKey = privateKey;
            }
        }

        public void LoadPublicKey(string filename)
        {
            using (StreamReader tw = new StreamReader(filename))
            {
                this.publicKey = tw.ReadToEnd();
            }
        }



        public LicenseFile GetLicenseFile(object license)
        {
            StringWriter stringWriter = new StringWriter();
            // The license's runtime type must be XML-serializable, and LoadLicense must later be
            // given that same type.
            XmlSerializer serializer = new XmlSerializer(license.GetType());
            serializer.Serialize(stringWriter, license);
            String XmlizedString = stringWriter.ToString();
            stringWriter.Close();
            // UTF-16 matches the decoding in LoadLicense. The signature covers these exact bytes,
            // so changing the encoding on only one side makes every verification fail.
            byte[] data = Encoding.Unicode.GetBytes(XmlizedString);


            // Signierung
            RSACryptoServiceProvider RSA = new RSACryptoServiceProvider();
            if (privateKey != null)
            {
                // FromXmlString replaces the key the provider generated on construction.
                RSA.FromXmlString(this.privateKey);
            }
            // The hash name must match the one passed to VerifyData in CheckSignature.
            byte[] signature = RSA.SignData(data, "SHA1");

            LicenseFile licenseFile = new LicenseFile();
            licenseFile.LicenseData = Convert.ToBase64String(data);
            licenseFile.Signature = Convert.ToBase64String(signature);

            return licenseFile;
        }

        public void SaveLicenseFile(string filename, object license)
        {
            LicenseFile licenseFile = GetLicenseFile(license);

            SaveLicenseFile(filename, licenseFile);
        }

        public void SaveLicenseFile(string filename, string base64LicenseData, string base64Sinature)
        {
            // Wraps data and a signature that are already encoded; nothing is signed or checked
            // here.
            LicenseFile licenseFile = new LicenseFile();
            licenseFile.LicenseData = base64LicenseData;
            licenseFile.Signature = base64Sinature;

            SaveLicenseFile(filename, licenseFile);
        }

        public void SaveLicenseFile(string filename, LicenseFile licenseFile)
        {
            XmlSerializer xmlSerializer = new XmlSerializer(typeof(LicenseFile));
            StreamWriter streamWriter = new StreamWriter(filename);
            xmlSerializer.Serialize(streamWriter, licenseFile);
            streamWriter.Close();
        }


        public object LoadLicense(Type licenseType, byte[] licenseData, byte[] signature)
        {
            // Data whose signature does not verify is never deserialized; the caller gets a
            // SecurityException instead.
            if (this.CheckSignature(licenseData, signature))
            {
                XmlSerializer xmlSerializer = new XmlSerializer(licenseType);
                StringReader stringReader = new StringReader(Encoding.Unicode.GetString(licenseData));
                // Returned as object, so the caller casts it to licenseType.
                object license = xmlSerializer.Deserialize(stringReader);
                return license;
            }
            else
            {
                throw new System.Security.SecurityException("Signatur ist nicht korrekt!");
            }
        }

        public object LoadLicense(Type licenseType, string base64LicenseData, string base64Signature)
        {
            // Convert.FromBase64String throws FormatException on malformed input.
            byte[] licenseData = Convert.FromBase64String(base64LicenseData);
            byte[] signature = Convert.FromBase64String(base64Signature);

            return LoadLicense(licenseType, licenseData, signature);
        }

        public object LoadLicenseFile(Type licenseType, string filename)
        {
            StreamReader streamReader = new StreamReader(filename);
            XmlSerializer xmlSerializer = new XmlSerializer(typeof(LicenseFile));
            LicenseFile licenseFile = (LicenseFile)xmlSerializer.Deserialize(streamReader);
            streamReader.Close();

            return LoadLicense(licenseType, licenseFile.LicenseData, licenseFile.Signature);
        }

        /// <summary>
        /// Überprüft, ob die übermittelte Lizenz genau auf mit den übermittelten Daten verschlüsselt ist.
        /// dient somit der Sicherheit, dass niemand während der Übertragung die Daten beim Client modifiziert
        /// hat.
        /// </summary>
        /// <param name="licenseData">XML-Daten als Byte-Array</param>
        /// <param name="signature">Signatur als Byte-Array</param>
        /// <returns>Boolean</returns>
        public bool CheckSignature(byte[] licenseData, byte[] signature)
        {
            RSACryptoServiceProvider RSA = new RSACryptoServiceProvider();
            if (publicKey != null)
            {
                RSA.FromXmlString(publicKey);
            }
            // VerifyData returns false on a mismatch rather than throwing, and LoadLicense turns
            // that into a SecurityException.
            return RSA.VerifyData(licenseData, "SHA1", signature);
        }

        public bool CheckSignature(string base64LicenseData, string base64Signature)
        {
            byte[] licenseData = Convert.FromBase64String(base64LicenseData);
            byte[] signature = Convert.FromBase64String(base64Signature);

            return CheckSignature(licenseData, signature);
        }
    }
}
