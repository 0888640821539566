Imports RallaLor.Framework.License

''' <summary>
''' frmLicenseEditor as a licence-issuing tool calls it: through ILicenseEditor, answered by a user
''' who reads the name shown, types one and presses OK.
''' </summary>
Public Class LicenseEditorTests
    Inherits SkatAsTest

    ''' <summary>
    ''' Declared as the interface so each test calls the dialog the way a licence tool does; this
    ''' one instance serves every call within a test.
    ''' </summary>
    Private ReadOnly Editor As ILicenseEditor = New frmLicenseEditor
    ''' <summary>
    ''' Holds the owner name the dialog showed when it opened, written by Type before the name is
    ''' replaced.
    ''' </summary>
    Private Shown As String

    Private Function Type(ByVal Name As String) As Action(Of Form)
        Return Sub(Window As Form)
                   Dim Dialog As frmLicenseEditor = DirectCast(Window, frmLicenseEditor)
                   ' Read before the text is overwritten, so a test can check what the dialog
                   ' displayed.
                   Shown = Dialog.txtOwnerName.Text
                   Dialog.txtOwnerName.Text = Name
                   Press("OK")(Window)
               End Sub
    End Function

    <Fact>
    Public Sub CreatesANewLicenseEachTime()
        Dim First As SkatAsLicense = Nothing
        Dim Second As SkatAsLicense = Nothing
        Assert.Single(WithDialogs(Sub() First = Editor.CreateLicense(), Type("Erika Mustermann")))
        WithDialogs(Sub() Second = Editor.CreateLicense(), Type("Max Mustermann"))
        ' Shown comes from the second dialog: its empty box proves the earlier name was not
        ' carried into a new licence.
        Assert.Equal("", Shown)
        Assert.Equal("Erika Mustermann", First.OwnerName)
        Assert.Equal("Max Mustermann", Second.OwnerName)
        Assert.Equal(GetType(SkatAsLicense), Editor.GetLicenseType())
    End Sub

    <Fact>
    Public Sub EditChangesTheCallersLicense()
        Dim License As New SkatAsLicense With {.OwnerName = "Erika Mustermann"}
        Dim Result As Object = Nothing
        WithDialogs(Sub() Result = Editor.EditLicense(License), Type("Max Mustermann"))
        Assert.Equal("Erika Mustermann", Shown)
        ' EditLicense returns the object it was given and changes it in place.
        Assert.Same(License, Result)
        Assert.Equal("Max Mustermann", License.OwnerName)
    End Sub

    <Fact>
    Public Sub ShowWritesNothingBack()
        Dim License As New SkatAsLicense With {.OwnerName = "Erika Mustermann"}
        WithDialogs(Sub() Editor.ShowLicense(License), Type("Max Mustermann"))
        Assert.Equal("Erika Mustermann", Shown)
        ' A typed name and OK leave the shown licence untouched.
        Assert.Equal("Erika Mustermann", License.OwnerName)
    End Sub

End Class
