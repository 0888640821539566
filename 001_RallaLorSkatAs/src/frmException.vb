''' <summary>
''' Error dialog; this class never fills its read-only message box itself.
''' </summary>
Public Class frmException

    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
