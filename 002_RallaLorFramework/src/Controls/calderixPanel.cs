/*
 * Panel subclass that adds nothing beyond the parameterless base constructor.
 */
using System.Windows.Forms;

namespace RallaLor.Framework.Controls
{
    public class calderixPanel : Panel
    {
        public calderixPanel()
            : base()
        {
        }
    }
}
