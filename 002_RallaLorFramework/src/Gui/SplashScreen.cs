using System.Windows.Forms;
using System.Threading;
using RallaLor.Framework.Util;

namespace RallaLor.Framework.Gui {
    public partial class SplashScreen : Form, IWorkerThreadListener {
        private Thread _launcher;
        /// <summary>
        /// Initializes a new instance of the <see cref="SplashScreen"/> class.
        /// </summary>
        public SplashScreen() {
            this.InitializeComponent();
        }


        /// <summary>
        /// Shows the form from it's own thread.
        /// </summary>
        public void ShowSplash() {
            // The splash runs its own message loop on a background thread, so it does not keep the
            // process alive at exit.
            _launcher = new Thread(new ThreadStart(this.LaunchSplash));
            _launcher.IsBackground = true;
            _launcher.Start();
        }


        /// <summary>
        /// Launches this instance.
        /// </summary>
        private void LaunchSplash() {
            Application.Run(this);
        }


        /// <summary>
        /// Closes the spash down.
        /// </summary>
        private static void CloseSplashDown() {
            Application.ExitThread();
        }


        /// <summary>
        /// Closes the splash screen from whatever thread it may be running on.
        /// </summary>
        public void CloseSplash() {
            MethodInvoker closeSplash = new MethodInvoker(CloseSplashDown);
            // Invoke runs ExitThread on the splash thread, ending that thread's message loop. It
            // needs the window handle, so call this only after the splash form has been shown.
            Invoke(closeSplash);
        }
    }
}
