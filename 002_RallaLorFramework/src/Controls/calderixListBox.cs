/*
 * A ListBox subclass that adds no members and behaves exactly like its base.
 */
using System.Windows.Forms;

namespace RallaLor.Framework.Controls
{
    public class calderixListBox : ListBox
    {
    }
}
