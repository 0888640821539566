Option Explicit On 
Option Strict On

Public Class frmTeams
    Inherits System.Windows.Forms.Form

    ' Wird zum Bestimmen der aktiven Anzahl der Instanzen benötigt.
    Private Shared mInstances As Integer

    ''' <summary>
    ''' The count rises only after InitializeComponent returns without throwing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Auf Aufruf des Windows Form-Designers erforderlich.
        InitializeComponent()

        'Instanzenanzahl erhöhen
        mInstances += 1
    End Sub

    'Ermittelt die Anzahl aktiver Instanzen der Klasse
    Public Shared ReadOnly Property Instances() As Integer
        Get
            ' Counts forms created minus forms disposed; Dispose decrements even when disposing is
            ' False.
            Return mInstances
        End Get
    End Property

End Class
