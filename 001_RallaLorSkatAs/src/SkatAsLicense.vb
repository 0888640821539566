''' <summary>
''' Holds a license's owner name in a read-write property that does no validation.
''' </summary>
Public Class SkatAsLicense
    Private mOwnerName As String

    Public Property OwnerName() As String
        Get
            Return mOwnerName
        End Get
        Set(ByVal Value As String)
            mOwnerName = Value
        End Set
    End Property

End Class
