Imports System.IO
Imports System.Xml
Imports System.Text.RegularExpressions
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Namespace PrintFramework

''' <summary>
''' Fills a print template with the XmlDocument of a DataCreator and writes it as PDF.
''' </summary>
''' <remarks>
''' A template is an XML file:
''' <code>
''' &lt;template&gt;
'''   &lt;title&gt;Ergebnis {TourneyName}&lt;/title&gt;
'''   &lt;line&gt;{TourneyDate}, {TourneyLocation}&lt;/line&gt;
'''   &lt;table data="results"&gt;
'''     &lt;column header="Platz" rownumber="true" width="1" /&gt;
'''     &lt;column header="Name" field="LastName" width="3" /&gt;
'''   &lt;/table&gt;
''' &lt;/template&gt;
''' </code>
''' title and line are printed in their order; {Key} stands for the data's string Key (empty
''' when the data has none), and a line left blank is dropped. table lists every row of the data's
''' table of that name, one column per column element in its order: the header, and the row's
''' field or, with rownumber, the row's number (the place, as the rows come in order of points).
''' width is relative (default 1).
''' </remarks>
Public Class PdfCreator
    Private mTemplate As XmlDocument
    Private mData As XmlDocument

    Private TitleFont As iTextSharp.text.Font = FontFactory.GetFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED, 16, iTextSharp.text.Font.BOLD)
    Private TextFont As iTextSharp.text.Font = FontFactory.GetFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED, 10)
    Private HeaderFont As iTextSharp.text.Font = FontFactory.GetFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED, 10, iTextSharp.text.Font.BOLD)

    Public Sub LoadTemplate(ByVal Filename As String)
        mTemplate = New XmlDocument
        ' Through a FileStream, so a path written with backslashes is found under MONO_IOMAP too.
        Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read)
            mTemplate.Load(fs)
        End Using
    End Sub

    Public Sub LoadData(ByVal Data As XmlDocument)
        mData = Data
    End Sub

    ''' <summary>
    ''' Writes the PDF to Filename and, when ShowPDF is set, opens it in the desktop's PDF viewer.
    ''' </summary>
    Public Sub Print(ByVal Filename As String, ByVal ShowPDF As Boolean)
        WritePDF(Filename)
        If ShowPDF Then
            ' Process.Start on a document fails under mono; xdg-open hands it to the viewer.
            Process.Start("xdg-open", """" & Filename & """")
        End If
    End Sub

    ''' <summary>
    ''' Writes the PDF to a temporary file and shows it when ShowPDF is set, else sends it to the
    ''' default printer.
    ''' </summary>
    Public Sub Print(ByVal ShowPDF As Boolean)
        Dim Filename As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
        If ShowPDF Then
            Print(Filename, True)
        Else
            WritePDF(Filename)
            Dim psi As New ProcessStartInfo("lp", """" & Filename & """")
            psi.UseShellExecute = False
            psi.RedirectStandardError = True
            Dim p As Process = Process.Start(psi)
            Dim sError As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            ' lp has handed the file to the spooler once it returns.
            File.Delete(Filename)
            If p.ExitCode <> 0 Then
                Throw New Exception("Das PDF konnte nicht gedruckt werden: " & sError)
            End If
        End If
    End Sub

    Private Sub WritePDF(ByVal Filename As String)
        Dim doc As New Document(PageSize.A4)
        Using fs As New FileStream(Filename, FileMode.Create)
            PdfWriter.GetInstance(doc, fs)
            doc.Open()
            For Each node As XmlNode In mTemplate.DocumentElement.ChildNodes
                Select Case node.Name
                    Case "title"
                        AddLine(doc, node.InnerText, TitleFont)
                    Case "line"
                        AddLine(doc, node.InnerText, TextFont)
                    Case "table"
                        doc.Add(CreateTable(node))
                End Select
            Next
            doc.Close()
        End Using
    End Sub

    Private Sub AddLine(ByVal doc As Document, ByVal Text As String, ByVal Font As iTextSharp.text.Font)
        Text = Regex.Replace(Text, "\{(\w+)\}", AddressOf GetString)
        If Text.Trim() <> "" Then
            doc.Add(New Paragraph(Text, Font))
        End If
    End Sub

    Private Function GetString(ByVal m As Match) As String
        Dim node As XmlNode = mData.DocumentElement.SelectSingleNode(m.Groups(1).Value)
        If node Is Nothing Then Return ""
        Return node.InnerText
    End Function

    Private Function CreateTable(ByVal TableNode As XmlNode) As PdfPTable
        Dim Columns As XmlNodeList = TableNode.SelectNodes("column")
        Dim Table As New PdfPTable(Columns.Count)
        Table.WidthPercentage = 100
        Table.SpacingBefore = 12
        ' The header row is repeated on every page.
        Table.HeaderRows = 1

        Dim Widths(Columns.Count - 1) As Single
        For i As Integer = 0 To Columns.Count - 1
            Widths(i) = 1
            If Not Columns(i).Attributes("width") Is Nothing Then
                Widths(i) = Single.Parse(Columns(i).Attributes("width").Value, Globalization.CultureInfo.InvariantCulture)
            End If
            Table.AddCell(New Phrase(Columns(i).Attributes("header").Value, HeaderFont))
        Next
        Table.SetWidths(Widths)

        Dim Number As Integer = 0
        ' DataCreator wraps the rows as <name><tablemeta/><tabledata><element/>...</tabledata></name>.
        For Each Row As XmlNode In mData.DocumentElement.SelectNodes(TableNode.Attributes("data").Value & "/tabledata/element")
            Number += 1
            For Each Column As XmlNode In Columns
                Dim Text As String = ""
                If Not Column.Attributes("rownumber") Is Nothing AndAlso Column.Attributes("rownumber").Value = "true" Then
                    Text = Number.ToString()
                Else
                    ' A field that is NULL in the row is missing from its element.
                    Dim Field As XmlNode = Row.SelectSingleNode(Column.Attributes("field").Value)
                    If Not Field Is Nothing Then Text = Field.InnerText
                End If
                Table.AddCell(New Phrase(Text, TextFont))
            Next
        Next
        Return Table
    End Function

End Class

End Namespace
