''' <summary>
''' Holds shared, process-wide values (program and database versions, a debug flag fixed by the
''' DEBUG build constant, and two writable settings) and helpers. GetVierer and GetDreier apply the
''' same rules to split players into four-seat and three-seat tables, giving -1 when no split fits.
''' AfterDrag defers work to the next idle moment.
''' </summary>
Public Class Common
	Dim Shared mVersion As String = "1.4.2"
	Dim Shared mDBVersion As Int32 = 2
#If DEBUG Then
	Dim Shared mDebug As Boolean = True
#Else
    Dim Shared mDebug As Boolean = False
#End If
	Dim Shared mOMED As Boolean = True
	Dim Shared mOwner As String = "XYZ"

	Public Shared ReadOnly Property Version() As String
		Get
			Return mVersion
		End Get
	End Property

	Public Shared ReadOnly Property DBVersion() As Int32
		Get
			Return mDBVersion
		End Get
	End Property

	Public Shared Property OMED() As Boolean
		Get
			Return mOMED
		End Get
		Set(ByVal value As Boolean)
			mOMED = value
		End Set
	End Property

	Public Shared Property Owner() As String
		Get
			Return mOwner
		End Get
		Set(ByVal value As String)
			mOwner = value
		End Set
	End Property

	Public Shared Property Debug() As Boolean
		Get
			Return mDebug
		End Get
		Set(ByVal value As Boolean)
			mDebug = value
		End Set
	End Property

	''' <summary>
	''' With a given number of four-tables, the count is accepted if every player sits at one, or if
	''' the leftover players number at least three and fill three-tables exactly. For example, 13
	''' players and 1 table leave 9, so 1 is returned. Passing -1 derives the count instead.
	''' </summary>
	Public Shared Function GetVierer(ByVal AnzahlSpieler As Integer, ByVal AnzahlViererTische As Integer) As Integer
		Dim iPlayers As Integer = 0
		If AnzahlViererTische <> -1 Then
			If AnzahlSpieler = 0 Then Return -1
			If AnzahlViererTische <> 0 AndAlso AnzahlSpieler / AnzahlViererTische = 4 Then
				Return AnzahlViererTische
			Else
				iPlayers = AnzahlSpieler - (AnzahlViererTische * 4)
				If iPlayers < 3 Then Return -1
				If iPlayers Mod 3 = 0 Then
					Return AnzahlViererTische
				Else
					Return -1
				End If
			End If
		Else 'automatisch berechnen
			Dim iDreier As Integer = 0
			Dim i As Integer = 0
			If AnzahlSpieler = 0 Then Return -1
			If AnzahlSpieler Mod 4 = 0 Then
				i = AnzahlSpieler \ 4
			Else
				' Moves three players at a time to a three-table until the rest divides by four,
				' which keeps three-tables as few as possible. For example, 10 becomes 7, then 4,
				' giving one four-table, while 5 drops below zero and yields -1.
				Do
					iDreier = iDreier + 3
					AnzahlSpieler = AnzahlSpieler - 3
					If AnzahlSpieler < 0 Then Return -1
				Loop While Not (AnzahlSpieler Mod 4 = 0) And (iDreier Mod 3 = 0)
				i = AnzahlSpieler \ 4
			End If
			Return i
		End If
	End Function

	''' <summary>
	''' Mirrors GetVierer but returns the three-table count; for example, 13 players with 1
	''' four-table gives 9 / 3 = 3.
	''' </summary>
	Public Shared Function GetDreier(ByVal AnzahlSpieler As Integer, ByVal AnzahlViererTische As Integer) As Integer
		Dim iPlayers As Integer = 0
		If AnzahlViererTische <> -1 Then
			If AnzahlSpieler = 0 Then Return -1
			If AnzahlViererTische <> 0 AndAlso AnzahlSpieler / AnzahlViererTische = 4 Then
				Return 0
			Else
				iPlayers = AnzahlSpieler - (AnzahlViererTische * 4)
				If iPlayers < 3 Then Return -1
				If iPlayers Mod 3 = 0 Then
					Return iPlayers \ 3
				Else
					Return -1
				End If
			End If
		Else 'automatisch berechnen
			Dim iDreier As Integer = 0
			Dim AnzahlDreiertische As Integer = 0
			If AnzahlSpieler = 0 Then Return -1
			If AnzahlSpieler Mod 4 = 0 Then
				AnzahlDreiertische = 0
			Else
				Do
					iDreier = iDreier + 3
					AnzahlSpieler = AnzahlSpieler - 3
					If AnzahlSpieler < 0 Then Return -1
				Loop While Not (AnzahlSpieler Mod 4 = 0) And (iDreier Mod 3 = 0)
				AnzahlDreiertische = iDreier \ 3
			End If
			Return AnzahlDreiertische
		End If
	End Function

	''' <summary>
	''' Runs Drop once a drag is over, at the next Application.Idle: mono's ListView still reads the
	''' dragged item after DoDragDrop returns, so the list the drag started from must not change
	''' before (DoDragDrop runs even a BeginInvoke before it returns).
	''' </summary>
	Public Shared Sub AfterDrag(ByVal Drop As MethodInvoker)
		' Declared before it is assigned so that the lambda can refer to itself when
		' unsubscribing.
		Dim Idle As EventHandler = Nothing
		Idle = Sub(sender As Object, e As EventArgs)
				   ' Unsubscribing first makes Drop run at most once, on the first idle event
				   ' only.
				   RemoveHandler Application.Idle, Idle
				   Drop()
			   End Sub
		AddHandler Application.Idle, Idle
	End Sub
End Class
