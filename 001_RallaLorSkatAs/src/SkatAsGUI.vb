Imports System.Windows.Forms

Partial Public Class SkatAsGUI

End Class
