' Dialog used through ILicenseEditor to create, edit or display a SkatAsLicense, of which only
' OwnerName is shown here. Each entry point sets the license field, fills or clears the text box,
' and blocks on ShowDialog. All entry points except ShowLicense then copy the text back with
' FillLicense.
Imports RallaLor.Framework.License

Public Class frmLicenseEditor
    Implements ILicenseEditor

    Dim license As SkatAsLicense

    Function CreateLicense() As Object Implements RallaLor.Framework.License.ILicenseEditor.CreateLicense
        license = New SkatAsLicense
        ClearForm()
        ShowDialog()
        ' Runs however the dialog was closed, since btnOK only closes it and no result is checked.
        FillLicense()
        Return license
    End Function

    Function EditLicense(ByVal license As Object) As Object Implements RallaLor.Framework.License.ILicenseEditor.EditLicense
        ' The caller's object is changed in place and returned.
        Me.license = license
        FillForm()
        ShowDialog()
        FillLicense()
        Return license
    End Function

    Function GetLicenseType() As System.Type Implements RallaLor.Framework.License.ILicenseEditor.GetLicenseType
        Return GetType(SkatAsLicense)
    End Function

    Sub ShowLicense(ByVal license As Object) Implements RallaLor.Framework.License.ILicenseEditor.ShowLicense
        Me.license = license
        FillForm()
        ShowDialog()
    End Sub

    Private Sub ClearForm()
        txtOwnerName.Text = ""
    End Sub

    Private Sub FillForm()
        If Not license Is Nothing Then
            txtOwnerName.Text = license.OwnerName
        End If
    End Sub

    Private Sub FillLicense()
        If Not license Is Nothing Then
            license.OwnerName = txtOwnerName.Text
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
