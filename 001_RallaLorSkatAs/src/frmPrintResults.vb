''' <summary>
''' Shows a modal choice of what to print and returns a PrintType instead of the usual dialog
''' result. ShowDialog blocks until a button closes the form, then returns whatever the click
''' handlers stored in mPrintType.
''' </summary>
Public Class frmPrintResults
    Inherits System.Windows.Forms.Form

    Public Enum PrintType
        Abort
        Tourney
        Series
        Table
    End Enum

    ''' <summary>
    ''' Starts as Abort, the enum's zero value, so closing the form any other way reports Abort
    ''' unless the property was set beforehand.
    ''' </summary>
    Private mPrintType As PrintType

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shadows Property DialogResult() As PrintType
        Get
            Return mPrintType
        End Get
        Set(ByVal Value As PrintType)
            mPrintType = Value
        End Set
    End Property

    Public Shadows Function ShowDialog() As PrintType

        MyBase.ShowDialog()
        Return mPrintType

    End Function



    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click

        mPrintType = PrintType.Abort
        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The first checked option wins; if none is checked the field keeps its earlier value.
        Select Case True
            Case Me.Tourney.Checked
                mPrintType = PrintType.Tourney
            Case Me.Series.Checked
                mPrintType = PrintType.Series
            Case Me.Table.Checked
                mPrintType = PrintType.Table
        End Select
        Me.Close()

    End Sub


End Class
