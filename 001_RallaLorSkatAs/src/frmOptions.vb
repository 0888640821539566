' Options dialog that copies the current values from Settings (and the debug flag from Common)
' into its controls on load, and writes them back only when OK is pressed. The two colour swatches
' share one click handler, and the four template-file Browse buttons share another. Abort closes
' the form without copying anything back.
Imports System.Xml

Public Class frmOptions

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu

    End Sub

    Private xml As New XMLConfigEditor()

    ''' <summary>
    ''' Handles both swatches. The sender is cast to PictureBox so one dialog can edit either
    ''' colour. Seeding ColorDia with the swatch's current colour makes that colour the starting
    ''' selection.
    ''' </summary>
    Private Sub color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles color1.Click, color2.Click
        Dim clicked As PictureBox = sender
        ColorDia.Color = clicked.BackColor
        ColorDia.ShowDialog()
        clicked.BackColor = ColorDia.Color
    End Sub

    ''' <summary>
    ''' Only the swatches change here. Settings keeps its old colours until OK copies the swatches
    ''' back.
    ''' </summary>
    Private Sub btnColorStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorStandard.Click
        ' Reset to default colors
        color1.BackColor = ColorChanger.FirstColorDefault
        color2.BackColor = ColorChanger.SecondColorDefault
    End Sub

    ''' <summary>
    ''' Loads the same values that btnOK_Click writes back, so a field added in one place must be
    ''' added in the other.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load settings
        color1.BackColor = Settings.ListItemColor1
        color2.BackColor = Settings.ListItemColor2
        chkSaveColumnWidth.Checked = Settings.SaveColumnWidth
        chkSaveWindowSize.Checked = Settings.SaveWindowSize
        txtFreeText.Text = Settings.FreeText
        chkTabEnter.Checked = Settings.TabEnter
        txtTemplatePlayers.Text = Settings.TemplatePlayers
        txtTemplateTourney.Text = Settings.TemplateTourney
        txtTemplateSeries.Text = Settings.TemplateSeries
        txtTemplateTable.Text = Settings.TemplateTable
        chkShowPDF.Checked = Settings.ShowPDF
        chkTableAssignByPoints.Checked = Settings.TableAssignByPoints
        chkDebug.Checked = Common.Debug
    End Sub

    ''' <summary>
    ''' Closes without touching Settings, which discards every edit made in the dialog.
    ''' </summary>
    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        Close()
    End Sub

    ''' <summary>
    ''' Every control must be copied into Settings before SaveSettings runs, or the saved values
    ''' would miss these edits. Common.Debug is assigned separately, after the save.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Set settings
        Settings.ListItemColor1 = color1.BackColor
        Settings.ListItemColor2 = color2.BackColor
        Settings.SaveColumnWidth = chkSaveColumnWidth.Checked
        Settings.SaveWindowSize = chkSaveWindowSize.Checked
        Settings.FreeText = txtFreeText.Text
        Settings.TabEnter = chkTabEnter.Checked
        Settings.TableAssignByPoints = chkTableAssignByPoints.Checked
        Settings.TemplatePlayers = txtTemplatePlayers.Text
        Settings.TemplateTourney = txtTemplateTourney.Text
        Settings.TemplateSeries = txtTemplateSeries.Text
        Settings.TemplateTable = txtTemplateTable.Text
        Settings.ShowPDF = chkShowPDF.Checked
        Settings.SaveSettings()
        Common.Debug = chkDebug.Checked

        Close()
    End Sub

    ''' <summary>
    ''' The sender's Name decides which textbox receives the path. Renaming a button without
    ''' updating the matching Case means its path is never filled in. Cancelling the dialog leaves
    ''' every textbox unchanged.
    ''' </summary>
    Private Sub BrowseForFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowsePlayers.Click, btnBrowseSeries.Click, btnBrowseTable.Click, btnBrowseTourney.Click
        Dim ofd As New OpenFileDialog()
        With ofd
            .AddExtension = True
            .CheckFileExists = True
            .DefaultExt = ".xml"
            .Filter = "Template-Dateien (*.xml)|*.xml"
            .Title = "Template-Datei wählen"

            If .ShowDialog() = DialogResult.OK Then
                Dim clicked_btn As Button = sender
                Select Case clicked_btn.Name
                    Case "btnBrowsePlayers"
                        txtTemplatePlayers.Text = .FileName

                    Case "btnBrowseTourney"
                        txtTemplateTourney.Text = .FileName

                    Case "btnBrowseSeries"
                        txtTemplateSeries.Text = .FileName

                    Case "btnBrowseTable"
                        txtTemplateTable.Text = .FileName

                End Select
            End If
        End With
    End Sub
End Class
