using System.Windows.Forms;

namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// Project-specific button; it adds nothing to the base control.
    /// </summary>
    public class calderixButton : Button
    {
    }
}
