/*
 * A LinkLabel subclass that adds no members or overrides of its own.
 */
using System.Windows.Forms;

namespace RallaLor.Framework.Controls
{
    public class calderixLinkLabel : LinkLabel
    {
    }
}
