Namespace My

    ''' <summary>
    ''' The settings are written when the program ends; an error that nothing else handles is
    ''' shown in frmException, and the program then goes on with its main window.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            Settings.SaveSettings()
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim ExceptionForm As New frmException
            ExceptionForm.TextBox1.Text = e.Exception.Message
            ExceptionForm.ShowDialog()
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
