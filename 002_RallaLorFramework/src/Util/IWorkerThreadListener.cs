namespace RallaLor.Framework.Util
{
    /// <summary>
    /// Kennzeichnet ein Fenster, das in einem eigenen Thread neben der eigentlichen Arbeit läuft
    /// (z.B. SplashScreen).
    /// </summary>
    public interface IWorkerThreadListener
    {
    }
}
