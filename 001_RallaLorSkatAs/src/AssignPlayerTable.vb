''' <summary>
''' Holds one table's seat limit, table number and current player count as plain read-write values;
''' the constructor sets the limit and the number, while PlayerCount starts at zero and changes only
''' when a caller sets it.
''' </summary>
Public Class AssignPlayerTable
	Dim mMaxPlayers As Integer
	Dim mTableNumber As Integer
	Dim mPlayerCount As Integer

	Sub New(ByVal MaxPlayers As Integer, ByVal TableNumber As Integer)
		mMaxPlayers = MaxPlayers
		mTableNumber = TableNumber
	End Sub

	Public Property PlayerCount() As Integer
		Get
			Return mPlayerCount
		End Get
		Set(ByVal value As Integer)
			mPlayerCount = value
		End Set
	End Property

	Public Property TableNumber() As Integer
		Get
			Return mTableNumber
		End Get
		Set(ByVal value As Integer)
			mTableNumber = value
		End Set
	End Property

	Public Property MaxPlayers() As Integer
		Get
			Return mMaxPlayers
		End Get
		Set(ByVal value As Integer)
			mMaxPlayers = value
		End Set
	End Property
End Class
