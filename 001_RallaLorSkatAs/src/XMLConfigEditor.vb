Imports System.IO
Imports System.Xml

''' <summary>
''' Reads and writes named values in an XML file: one Setting element with a Name attribute per
''' value under the root element Settings. Changes stay in memory until Save.
''' </summary>
Public Class XMLConfigEditor
    Private mFile As String
    Private mDocument As New XmlDocument

    ''' <summary>
    ''' The program's settings file in the user's local application data, beside the licence file.
    ''' </summary>
    Public Sub New()
        Me.New(Path.Combine(Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "RallaLor"), "Skat-As"), "skat-as.config.xml"))
    End Sub

    ''' <summary>
    ''' A missing file starts as an empty set of values.
    ''' </summary>
    Public Sub New(ByVal File As String)
        mFile = File
        If System.IO.File.Exists(mFile) Then
            mDocument.Load(mFile)
        Else
            mDocument.AppendChild(mDocument.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            mDocument.AppendChild(mDocument.CreateElement("Settings"))
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing for a value that was never stored.
    ''' </summary>
    Public Function GetValue(ByVal Name As String) As String
        Dim Node As XmlNode = FindNode(Name)
        If Node Is Nothing Then Return Nothing
        Return Node.InnerText
    End Function

    Public Sub SetValue(ByVal Name As String, ByVal Value As String)
        Dim Node As XmlElement = FindNode(Name)
        If Node Is Nothing Then
            Node = mDocument.CreateElement("Setting")
            Node.SetAttribute("Name", Name)
            mDocument.DocumentElement.AppendChild(Node)
        End If
        Node.InnerText = Value
    End Sub

    Public Sub Save()
        Directory.CreateDirectory(Path.GetDirectoryName(mFile))
        mDocument.Save(mFile)
    End Sub

    Private Function FindNode(ByVal Name As String) As XmlElement
        For Each Node As XmlElement In mDocument.DocumentElement.GetElementsByTagName("Setting")
            If Node.GetAttribute("Name") = Name Then Return Node
        Next
        Return Nothing
    End Function

End Class
