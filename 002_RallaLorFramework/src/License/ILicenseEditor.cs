using System;

namespace RallaLor.Framework.License
{
    /// <summary>
    /// Dialog einer Anwendung, mit dem ein Lizenz-Werkzeug deren Lizenzobjekte anlegt, bearbeitet
    /// und anzeigt.
    /// </summary>
    public interface ILicenseEditor
    {
        object CreateLicense();

        object EditLicense(object license);

        /// <summary>
        /// Typ der Lizenzobjekte, für LicenseManager.LoadLicense
        /// </summary>
        Type GetLicenseType();

        void ShowLicense(object license);
    }
}
