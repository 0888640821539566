' Holds one player's data and converts it between a typed Players row, a ListViewItem and separate
' values. The ListViewItem layout is fixed: the last name is the item text, subitems 1 to 7 hold
' first name, status, birth date, e-mail, street, zip and city, and Tag holds the Guid.
' ToListViewItem and the ListViewItem constructor both rely on that layout. Unset values are empty
' strings, an empty Guid and the default Date.
Imports System.Data

Public Class Player
    ''' <summary>
    ''' Nothing gives Guid.Empty, which ToListViewItem treats as no player.
    ''' </summary>
    Private mPlayer_GUID As Guid = Nothing
    Private mFirstname As String = ""
    Private mLastname As String = ""
    Private mStatus As String = ""
    ''' <summary>
    ''' Nothing gives the default Date value, which ToListViewItem treats as an unknown birth date.
    ''' </summary>
    Private mBirthdate As Date = Nothing
    Private mEMail As String = ""
    Private mStreet As String = ""
    Private mZip As String = ""
    Private mCity As String = ""

    Public Property Player_GUID() As Guid
        Get
            Return Me.mPlayer_GUID
        End Get
        Set(ByVal Value As Guid)
            mPlayer_GUID = Value
        End Set
    End Property

    Public Property Firstname() As String
        Get
            Return Me.mFirstname
        End Get
        Set(ByVal Value As String)
            mFirstname = Value
        End Set
    End Property

    Public Property Lastname() As String
        Get
            Return Me.mLastname
        End Get
        Set(ByVal Value As String)
            mLastname = Value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return Me.mStatus
        End Get
        Set(ByVal Value As String)
            mStatus = Value
        End Set
    End Property

    Public Property Birthdate() As Date
        Get
            Return Me.mBirthdate
        End Get
        Set(ByVal Value As Date)
            mBirthdate = Value
        End Set
    End Property

    Public Property Street() As String
        Get
            Return Me.mStreet
        End Get
        Set(ByVal Value As String)
            mStreet = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Return Me.mZip
        End Get
        Set(ByVal Value As String)
            mZip = Value
        End Set
    End Property

    Public Property City() As String
        Get
            Return Me.mCity
        End Get
        Set(ByVal Value As String)
            mCity = Value
        End Set
    End Property

    Public Property EMail() As String
        Get
            Return Me.mEMail
        End Get
        Set(ByVal Value As String)
            mEMail = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Nothing, as PlayerLookUp returns for an unknown Guid, and then keeps all defaults.
    ''' Columns that are null in the row also keep their defaults, so they come out as empty strings
    ''' or the default date.
    ''' </summary>
    Public Sub New(ByVal DataRow As dsSkatAs.PlayersRow)
        If Not (DataRow Is Nothing) Then
            Me.mPlayer_GUID = DataRow.Player_GUID
            If Not DataRow.IsFirstNameNull Then
                Me.mFirstname = DataRow.FirstName
            End If
            If Not DataRow.IsLastNameNull Then
                Me.mLastname = DataRow.LastName
            End If
            If Not DataRow.IsStatusNull Then
                Me.mStatus = DataRow.Status
            End If
            If Not DataRow.IsBirthdateNull Then
                Me.mBirthdate = DataRow.Birthdate
            End If
            If Not DataRow.IseMailNull Then
                Me.mEMail = DataRow.eMail
            End If

            If Not DataRow.IsStreetNull Then
                Me.mStreet = DataRow.Street
            End If
            If Not DataRow.IsZipNull Then
                Me.mZip = DataRow.Zip
            End If
            If Not DataRow.IsCityNull Then
                Me.mCity = DataRow.City
            End If


        End If

    End Sub

    Public Sub New(ByVal ListViewItem As Windows.Forms.ListViewItem)
        ' Tag must hold a Guid, as ToListViewItem stores it there, and subitems 1 to 7 must exist.
        Me.mPlayer_GUID = CType(ListViewItem.Tag, Guid)
        Me.mLastname = ListViewItem.Text
        Me.mFirstname = ListViewItem.SubItems(1).Text
        Me.mStatus = ListViewItem.SubItems(2).Text
        ' An empty or unparsable date text falls back to the default date; this includes the empty
        ' cell written for an unknown birth date.
        Try
            Me.mBirthdate = CDate(ListViewItem.SubItems(3).Text)
        Catch
            Me.mBirthdate = Nothing
        End Try
        Me.mEMail = ListViewItem.SubItems(4).Text
        Me.mStreet = ListViewItem.SubItems(5).Text
        Me.mZip = ListViewItem.SubItems(6).Text
        Me.mCity = ListViewItem.SubItems(7).Text
    End Sub

    Public Sub New(ByVal Player_GUID As Guid, ByVal FirstName As String, ByVal LastName As String, ByVal Status As String, ByVal Birthdate As Date, ByVal eMail As String, ByVal Street As String, ByVal Zip As String, ByVal City As String)
        Me.mPlayer_GUID = Player_GUID
        Me.mFirstname = FirstName
        Me.mLastname = LastName
        Me.mStatus = Status
        Me.mBirthdate = Birthdate
        Me.mEMail = eMail
        Me.mStreet = Street
        Me.mZip = Zip
        Me.mCity = City
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Writes every field into the row the caller supplies and returns that same row. Defaults are
    ''' written as values, so a birth date that was never set goes in as the default Date rather
    ''' than null.
    ''' </summary>
    Public Function ToPlayersRow(ByVal NewRow As dsSkatAs.PlayersRow) As dsSkatAs.PlayersRow
        NewRow.Player_GUID = mPlayer_GUID
        NewRow.FirstName = mFirstname
        NewRow.LastName = mLastname
        NewRow.Status = mStatus
        NewRow.Birthdate = mBirthdate
        NewRow.eMail = mEMail
        NewRow.Street = mStreet
        NewRow.Zip = mZip
        NewRow.City = mCity

        Return NewRow
    End Function

    Public Function ToListViewItem() As Windows.Forms.ListViewItem
        Dim listviewitem As New Windows.Forms.ListViewItem

        ' A player without a Guid has no list row, so callers get Nothing.
        If mPlayer_GUID.Equals(Nothing) Then
            Return Nothing
        End If
        listviewitem.Text = mLastname
        listviewitem.Tag = mPlayer_GUID
        listviewitem.SubItems.Add(mFirstname)
        listviewitem.SubItems.Add(mStatus)
        ' The default Date shows as an empty cell, which the ListViewItem constructor reads back
        ' as the default date.
        If mBirthdate = Nothing Then
            listviewitem.SubItems.Add("")
        Else
            listviewitem.SubItems.Add(mBirthdate.ToShortDateString)
        End If
        listviewitem.SubItems.Add(mEMail)
        listviewitem.SubItems.Add(mStreet)
        listviewitem.SubItems.Add(mZip)
        listviewitem.SubItems.Add(mCity)

        Return listviewitem
    End Function

End Class
