// Example for RallaLor.Framework: the licence-issuing tool that frmLicenseEditor is written for.
// The licence comes from the program's editor through ILicenseEditor, is signed with a key pair of
// the tool's own and checked; the issued licences are kept as DAOs through Database on a SQLite
// file (the OleDb stand-in). No licence file is written.
using System;
using System.IO;
using System.Security;
using System.Windows.Forms;
using RallaLor.Framework.Dao;
using RallaLor.Framework.Db;
using RallaLor.Framework.License;
using RallaLor.SkatAs;

namespace LicenseExample
{
    /// <summary>
    /// Eine ausgestellte Lizenz: Inhaber, die signierte Lizenz und ob sie gesperrt ist.
    /// </summary>
    public class IssuedLicense : EntityDao
    {
        public override string DBTable() { return "IssuedLicenses"; }

        [Persistent]
        public string OwnerName { get; set; }
        public bool OwnerNameHasBeenSet { get; set; }

        [Persistent]
        public string LicenseData { get; set; }
        public bool LicenseDataHasBeenSet { get; set; }

        [Persistent]
        public string Signature { get; set; }
        public bool SignatureHasBeenSet { get; set; }

        [Persistent]
        public bool Revoked { get; set; }
        public bool RevokedHasBeenSet { get; set; }
    }

    public static class Program
    {
        [STAThread]
        public static void Main()
        {
            // The editor's dialog is answered as a user would: type the name, press OK.
            frmLicenseEditor dialog = new frmLicenseEditor();
            ILicenseEditor editor = dialog;
            Timer user = new Timer { Interval = 200 };
            user.Tick += delegate
            {
                if (!dialog.Visible) return;
                user.Stop();
                foreach (Control control in dialog.Controls)
                    if (control is TextBox) control.Text = "Erika Mustermann";
                foreach (Control control in dialog.Controls)
                    if (control is Button && control.Text == "OK") ((Button)control).PerformClick();
            };
            user.Start();
            SkatAsLicense license = (SkatAsLicense)editor.CreateLicense();
            Console.WriteLine("Licence from " + dialog.Text + ": OwnerName = " + license.OwnerName);

            LicenseManager issuer = new LicenseManager();
            issuer.CreateNewKeyPair();
            LicenseFile signed = issuer.GetLicenseFile(license);
            Console.WriteLine("Signed with a new key pair: signature " + signed.Signature.Substring(0, 20) + "...");

            LicenseManager check = new LicenseManager();
            check.PublicKey = issuer.PublicKey;
            SkatAsLicense verified = (SkatAsLicense)check.LoadLicense(editor.GetLicenseType(), signed.LicenseData, signed.Signature);
            Console.WriteLine("Verified with the pair's public key: OwnerName = " + verified.OwnerName);

            check.PublicKey = LicenseChecker.PublicKey;
            try
            {
                check.LoadLicense(editor.GetLicenseType(), signed.LicenseData, signed.Signature);
                Console.WriteLine("The program's key accepts it: wrong!");
            }
            catch (SecurityException e)
            {
                Console.WriteLine("The program's own key refuses it: " + e.Message);
            }

            // An empty file is an empty SQLite database; the example writes its table itself.
            string file = Path.Combine(Path.GetTempPath(), "LicenseExample.sdb");
            File.WriteAllBytes(file, new byte[0]);
            Database db = Database.Instance;
            db.AccessFilename = file;
            db.ExecuteSQL("CREATE TABLE IssuedLicenses (OID TEXT PRIMARY KEY, CreatedBy TEXT, CreatedAt DATETIME, " +
                "ModifiedBy TEXT, ModifiedAt DATETIME, OwnerName TEXT, LicenseData MEMO, Signature MEMO, Revoked BIT)");
            Console.WriteLine("Database: " + file);

            IssuedLicense issued = (IssuedLicense)db.CreateDao(new IssuedLicense
            {
                OwnerName = license.OwnerName,
                LicenseData = signed.LicenseData,
                Signature = signed.Signature
            });
            Console.WriteLine("Created: " + issued.OID + " for " + issued.OwnerName);

            IssuedLicense found = (IssuedLicense)db.FindByCriteria(new IssuedLicense { OwnerName = "Erika%", OwnerNameHasBeenSet = true })[0];
            Console.WriteLine("Found by criteria OwnerName = 'Erika%': " + found.OID + ", signature kept: " + (found.Signature == signed.Signature));

            found.Revoked = true;
            found.RevokedHasBeenSet = true;
            db.UpdateDao(found);
            IssuedLicense stored = (IssuedLicense)db.FindByPrimaryKey(new IssuedLicense { OID = issued.OID });
            Console.WriteLine("Updated, found by primary key: Revoked = " + stored.Revoked);

            db.DeleteDao(stored);
            Console.WriteLine("Deleted: found by primary key = " + (db.FindByPrimaryKey(new IssuedLicense { OID = issued.OID }) == null ? "none" : "still there"));
            db.CloseDatabase();
        }
    }
}
