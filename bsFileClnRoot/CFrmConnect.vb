Option Strict Off
Option Explicit On
''' <summary>
''' The connect dialog. CFrmMain shows it and reads txtHost, txtPort and txtKey after OK; an empty
''' key means an unencrypted connection.
''' </summary>
Friend Class CFrmConnect
	Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
