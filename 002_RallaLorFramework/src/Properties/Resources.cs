namespace RallaLor.Framework.Properties
{
    /// <summary>
    /// Ressourcen der Bibliothek; bisher gibt es keine.
    /// </summary>
    internal class Resources
    {
    }
}
