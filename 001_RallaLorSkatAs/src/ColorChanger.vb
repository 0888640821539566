''' <summary>
''' Supplies alternating row colors from two colors loaded from Settings at construction. The Color
''' getter flips a stored current color on every read, so each read advances the alternation, and
''' ColorizeList reads it once per ListView item.
''' </summary>
Public Class ColorChanger
	Dim mFirstColor As Color = Color.LemonChiffon
	Dim mSecondColor As Color = Color.PaleGreen
	''' <summary>
	''' This is initialized before the constructor loads Settings, so it starts as LemonChiffon.
	''' Unless ListItemColor1 equals that, the first Color read yields the first color.
	''' </summary>
	Dim mColor As Color = mFirstColor

	Public Sub New()
		mFirstColor = Settings.ListItemColor1
		mSecondColor = Settings.ListItemColor2
	End Sub

	Public Shared ReadOnly Property FirstColorDefault() As Color
		Get
			Return Color.LemonChiffon
		End Get
	End Property

	Public Shared ReadOnly Property SecondColorDefault() As Color
		Get
			Return Color.PaleGreen
		End Get
	End Property

	Public Property FirstColor() As Color
		Get
			Return mFirstColor
		End Get
		Set(ByVal value As Color)
			mFirstColor = value
		End Set
	End Property

	Public Property SecondColor() As Color
		Get
			Return mSecondColor
		End Get
		Set(ByVal value As Color)
			mSecondColor = value
		End Set
	End Property

	Public ReadOnly Property Color() As Color
		Get
			If mColor.Equals(mFirstColor) Then
				mColor = mSecondColor
			Else
				mColor = mFirstColor
			End If
			Return mColor
		End Get
	End Property

	Public ReadOnly Property ColorWithoutChange() As Color
		Get
			Return mColor
		End Get
	End Property

	Public Sub ColorizeList(ByVal ListView As ListView)
		Dim lvItem As ListViewItem
		For Each lvItem In ListView.Items
			lvItem.BackColor = Color
		Next
	End Sub

End Class
