' Builds one in-memory XML document under a "data" root, to which callers append keyed strings and
' tables in call order, then read it back or save it. Each table becomes an element named by the
' caller, holding a "tablemeta" block (column count, row count, filled flag) followed by its rows
' as DataSet XML.
Imports System.Xml
Imports System.Data

Namespace PrintFramework

Public Class DataCreator
    Private xml As XmlDocument
    Private root As XmlElement

    Public Sub New()
        xml = New XmlDocument()
        root = xml.CreateNode(XmlNodeType.Element, "data", "")
        xml.AppendChild(root)
    End Sub

    Public Function ToXml() As System.Xml.XmlDocument
        Return xml
    End Function

    Public Sub Save(ByVal Filename As String)
        xml.Save(Filename)
    End Sub

    Public Sub AddString(ByVal Key As String, ByVal Value As String)
        Dim node As XmlNode = xml.CreateNode(XmlNodeType.Element, Key, "")
        node.InnerText = Value

        root.AppendChild(node)
    End Sub

    Public Sub AddDataTable(ByVal DT As DataTable, ByVal TableName As String)
        Dim DS As New DataSet()
        DS.DataSetName = "tabledata"
        ' A copy is renamed and added: the caller's table keeps its name, and one without a
        ' DataSet stays free to join one later (a DataTable can belong to only one DataSet).
        Dim table As DataTable = DT.Copy()
        table.TableName = "element"
        DS.Tables.Add(table)

        Dim MetaNode, TableNode As XmlNode
        TableNode = xml.CreateElement(TableName)
        ' GetXml yields a tabledata element with one "element" child per row, and setting InnerXml
        ' parses that in as the node's content.
        TableNode.InnerXml = DS.GetXml

        MetaNode = xml.CreateElement("tablemeta")
        Dim meta As XmlNode
        meta = xml.CreateElement("columns")
        meta.InnerXml = DT.Columns.Count
        MetaNode.AppendChild(meta)

        meta = xml.CreateElement("rows")
        meta.InnerXml = DT.Rows.Count
        MetaNode.AppendChild(meta)
        meta = xml.CreateElement("filled")
        If DT.Rows.Count > 0 Then
            meta.InnerXml = "true"
        Else
            meta.InnerXml = "false"
        End If
        MetaNode.AppendChild(meta)

        ' The metadata goes in front of tabledata, so readers find the counts first.
        TableNode.InsertBefore(MetaNode, TableNode.FirstChild)
        root.AppendChild(TableNode)
    End Sub

    Public Sub AddDataSet(ByVal DS As DataSet)
        For Each DT As DataTable In DS.Tables
            ' Each table's own name becomes its element name, so it must be a valid XML name.
            AddDataTable(DT, DT.TableName)
        Next
    End Sub

End Class

End Namespace
