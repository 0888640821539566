' Loads the program's licence file through the license manager, using the RSA public key held in
' this class. On success it records the licence owner in Common; without a loadable licence Common
' keeps its previous values.
Imports System.Windows.Forms
Imports System.IO
Imports RallaLor.Framework
Imports RallaLor.Framework.License


Public Class LicenseChecker
    ''' <summary>
    ''' RSA public key in XML key-value form, handed to the license manager through PublicKey.
    ''' </summary>
    Private Const mPublicKey As String = "<RSAKeyValue>" & _
        "<Modulus>5naXbdZvsU0301mvFRRazObo1upj9ezMfGojR1iBxGn1eAAgOzf2I1hAhRt0O1VIkmJrn" & _
        "NQGG32R3XeAyVkrKvcfMh/z+k0qlNttksC/xvu38ZBxC9WSQxfeL6zi+2TjVL9c2nxqb0BqRHzeWv" & _
        "Zu9PvuihIMbLmzzviTMAKEkmM=</Modulus>" & _
        "<Exponent>AQAB</Exponent>" & _
        "</RSAKeyValue>"

    ''' <summary>
    ''' Reads LocalApplicationData\RallaLor\Skat-As\skat-as.lic.xml. Common.OMED and Owner are set
    ''' only after the licence has loaded. Any exception during loading leaves both unchanged.
    ''' </summary>
    Public Shared Sub CheckLicense()
        Dim Manager As New LicenseManager
        Dim File As String
        Dim License As SkatAsLicense


        ' The key has to be set before LoadLicenseFile is called.
        Manager.PublicKey = PublicKey

        File = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        File = Path.Combine(File, "RallaLor")
        File = Path.Combine(File, "Skat-As")
        File = Path.Combine(File, "skat-as.lic.xml")

        Try
            License = CType(Manager.LoadLicenseFile(GetType(SkatAsLicense), File), SkatAsLicense)
            SkatAs.Common.OMED = False
            SkatAs.Common.Owner = License.OwnerName

        Catch ex As Exception

        End Try
    End Sub

    Public Shared ReadOnly Property PublicKey() As String
        Get
            Return mPublicKey
        End Get
    End Property
End Class
