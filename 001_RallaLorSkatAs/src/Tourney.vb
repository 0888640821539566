''' <summary>
''' Plain copy of a tourney row for the tourney list. NULL columns stay empty, and an unknown
''' date is shown as an empty cell.
''' </summary>
Public Class Tourney
    Private mTourney_GUID As Guid = Nothing
    Private mName As String = ""
    Private mRemark As String = ""
    Private mLocation As String = ""
    Private mTourneyDate As Date = Nothing

    Public Sub New(ByVal DataRow As dsSkatAs.TourneysRow)
        Me.mTourney_GUID = DataRow.Tourney_GUID
        If Not DataRow.IsNameNull Then
            Me.mName = DataRow.Name
        End If
        If Not DataRow.IsRemarkNull Then
            Me.mRemark = DataRow.Remark
        End If
        If Not DataRow.IsLocationNull Then
            Me.mLocation = DataRow.Location
        End If
        If Not DataRow.IsTourneyDateNull Then
            Me.mTourneyDate = DataRow.TourneyDate
        End If
    End Sub

    ''' <summary>
    ''' The sub-items follow the columns of the tourney list: name, remark, place, date.
    ''' </summary>
    Public Function ToListViewItem() As Windows.Forms.ListViewItem
        Dim listviewitem As New Windows.Forms.ListViewItem

        listviewitem.Text = mName
        listviewitem.Tag = mTourney_GUID
        listviewitem.SubItems.Add(mRemark)
        listviewitem.SubItems.Add(mLocation)
        If mTourneyDate = Nothing Then
            listviewitem.SubItems.Add("")
        Else
            listviewitem.SubItems.Add(mTourneyDate.ToShortDateString)
        End If

        Return listviewitem
    End Function

End Class
