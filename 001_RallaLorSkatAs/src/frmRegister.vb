''' <summary>
''' Accepts pasted license and signature text and checks them against the public key. When the
''' license is valid, it records the owner and stores the license in a per-user folder. An invalid
''' license raises SecurityException, which is reported to the user, and the form closes either way.
''' </summary>
Public Class frmRegister

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim l As String = txtLicenseData.Text
        Dim s As String = txtSignatureData.Text

        ' Line breaks left by pasting a wrapped block are removed and outer whitespace trimmed
        ' before verification.
        l = l.Replace(Chr(13), "")
        l = l.Replace(Chr(10), "")
        l = l.Replace(Chr(13) & Chr(10), "")
        l = l.Trim

        s = s.Replace(Chr(13), "")
        s = s.Replace(Chr(10), "")
        s = s.Replace(Chr(13) & Chr(10), "")
        s = s.Trim

        Try

            Dim m As New RallaLor.Framework.License.LicenseManager
            m.PublicKey = LicenseChecker.PublicKey

            Dim dname As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            dname = System.IO.Path.Combine(dname, "RallaLor")
            dname = System.IO.Path.Combine(dname, "Skat-As")

            If Not System.IO.Directory.Exists(dname) Then
                System.IO.Directory.CreateDirectory(dname)
            End If

            Dim fname As String = System.IO.Path.Combine(dname, "skat-as.lic.xml")

            ' Loading verifies the pair; the shared state below and the file are only reached if
            ' this succeeds, so a rejected license changes neither.
            Dim license As SkatAsLicense = m.LoadLicense(GetType(SkatAsLicense), l, s)
            Common.OMED = False
            Common.Owner = license.OwnerName

            ' The cleaned text is saved, not the raw input.
            m.SaveLicenseFile(fname, l, s)

            MessageBox.Show("Vielen Dank! Skat-As wurde erfolgreich für " & license.OwnerName & " freigeschaltet.")

        Catch ex As System.Security.SecurityException
            MessageBox.Show("Die Lizenz ist nicht gültig. Bitte prüfen Sie die Eingaben oder wenden sich an den Hersteller.")
        End Try

        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        Me.Close()
    End Sub

End Class
