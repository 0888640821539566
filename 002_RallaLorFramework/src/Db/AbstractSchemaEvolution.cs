/*
 * Steps a database schema up to the available version: a subclass supplies both version numbers
 * and the update step for one version, and a failed step shows an error and stops.
 */
using RallaLor.Framework.Gui;
using System.Windows.Forms;

namespace RallaLor.Framework.Db {
    public abstract class AbstractSchemaEvolution {
        protected abstract int GetCurrentVersion();

        protected abstract int GetAvailableVersion();

        protected abstract bool UpdateFromVersion(int version);

        public void Evolute() {
            int currVersion = GetCurrentVersion();
            // The available version is read once, and the current one again after each step: from
            // 3 to 5 this calls UpdateFromVersion(3), then UpdateFromVersion(4) if that step left
            // version 4.
            for (int newVersion = GetAvailableVersion(); currVersion < newVersion; currVersion = GetCurrentVersion()) {
                bool isOk = UpdateFromVersion(currVersion);
                if (!isOk) {
                    MsgBox.Error("Fehler beim Aktualisieren des Datenbank-Schemas.");
                    return;
                }
            }
        }
    }
}
