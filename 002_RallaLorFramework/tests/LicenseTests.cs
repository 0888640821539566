/*
 * Tests LicenseManager's signed licence files end to end. One manager creates a key pair and
 * writes both halves to XML files. A second manager signs a License with only the private key
 * loaded, and a third loads and verifies it with only the public key. The other test checks that
 * data and signature saved separately, as from the register dialog, load again. It also checks
 * that a changed payload or a key from another pair is refused with SecurityException. Each test
 * works in its own temp folder, created in the constructor and deleted recursively in Dispose.
 */
using System;
using System.IO;
using System.Security;
using System.Text;
using RallaLor.Framework.License;
using Xunit;
using Licence = RallaLor.Framework.License.License;

namespace RallaLor.Framework.Tests
{
    public class LicenseTests : IDisposable
    {
        /// <summary>
        /// A new GUID-named folder per test instance, so the key and licence files of one test
        /// never meet another's.
        /// </summary>
        private readonly string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));

        public LicenseTests()
        {
            Directory.CreateDirectory(dir);
        }

        public void Dispose()
        {
            Directory.Delete(dir, true);
        }

        /// <summary>
        /// The licence that gets signed; the loading side asserts on these two name fields.
        /// </summary>
        private static Licence Erika()
        {
            Licence l = new Licence();
            l.Firstname = "Erika";
            l.Lastname = "Müller";
            return l;
        }

        [Fact]
        public void SignedLicenceFileLoadsWithThePublicKey()
        {
            LicenseManager issuer = new LicenseManager();
            issuer.CreateNewKeyPair();
            issuer.SavePrivateKey(Path.Combine(dir, "private.xml"));
            issuer.SavePublicKey(Path.Combine(dir, "public.xml"));

            // The signer loads only the private key file, yet it can write a signed licence.
            LicenseManager signer = new LicenseManager();
            signer.LoadPrivateKey(Path.Combine(dir, "private.xml"));
            string file = Path.Combine(dir, "app.lic.xml");
            signer.SaveLicenseFile(file, Erika());

            LicenseManager client = new LicenseManager();
            client.LoadPublicKey(Path.Combine(dir, "public.xml"));
            Licence l = (Licence)client.LoadLicenseFile(typeof(Licence), file);
            Assert.Equal("Erika", l.Firstname);
            Assert.Equal("Müller", l.Lastname);
            // The written file contains a LicenseFile element.
            Assert.Contains("<LicenseFile", File.ReadAllText(file));
        }

        [Fact]
        public void ChangedLicenceOrWrongKeyIsRefused()
        {
            LicenseManager signer = new LicenseManager();
            signer.CreateNewKeyPair();
            LicenseFile lf = signer.GetLicenseFile(Erika());
            LicenseManager client = new LicenseManager();
            client.PublicKey = signer.PublicKey;

            // what a user pastes into the register dialog, saved and read back as the program does
            string file = Path.Combine(dir, "pasted.lic.xml");
            client.SaveLicenseFile(file, lf.LicenseData, lf.Signature);
            Assert.Equal("Erika", ((Licence)client.LoadLicenseFile(typeof(Licence), file)).Firstname);

            // LicenseData is Base64 of the licence XML in UTF-16. Decoding it, changing the first
            // name and encoding it again gives a payload that the old signature no longer matches.
            string xml = Encoding.Unicode.GetString(Convert.FromBase64String(lf.LicenseData));
            string changed = Convert.ToBase64String(Encoding.Unicode.GetBytes(xml.Replace("Erika", "Erik")));
            Assert.False(client.CheckSignature(changed, lf.Signature));
            Assert.Throws<SecurityException>(() => client.LoadLicense(typeof(Licence), changed, lf.Signature));

            // A freshly created key pair does not fit the signature, so even the unchanged data is
            // refused.
            LicenseManager other = new LicenseManager();
            other.CreateNewKeyPair();
            Assert.Throws<SecurityException>(() => other.LoadLicense(typeof(Licence), lf.LicenseData, lf.Signature));
        }
    }
}
