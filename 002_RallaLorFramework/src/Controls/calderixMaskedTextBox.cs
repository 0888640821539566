/*
 * MaskedTextBox subclass that adds nothing beyond the parameterless base constructor.
 */
using System.Windows.Forms;

namespace RallaLor.Framework.Controls
{
    public class calderixMaskedTextBox : MaskedTextBox
    {
        public calderixMaskedTextBox()
            : base()
        {
        }
    }
}
