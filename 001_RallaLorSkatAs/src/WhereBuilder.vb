''' <summary>
''' Builds the conditions of a WHERE clause, joined by AND. Text holds them without the word WHERE,
''' so callers write "... WHERE " &amp; wb.Text.
''' </summary>
Public Class WhereBuilder
    Public Enum Fieldtype
        GUID
        Numeric
    End Enum

    Private mConditions As New List(Of String)

    ''' <summary>
    ''' A GUID is compared as a quoted string, a number as it is.
    ''' </summary>
    Public Sub Add(ByVal Field As String, ByVal Value As String, ByVal Type As Fieldtype)
        Select Case Type
            Case Fieldtype.GUID
                mConditions.Add(Field & "='" & Value & "'")
            Case Fieldtype.Numeric
                mConditions.Add(Field & "=" & Value)
        End Select
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return String.Join(" AND ", mConditions.ToArray)
        End Get
    End Property

    Public Sub Clear()
        mConditions.Clear()
    End Sub

End Class
