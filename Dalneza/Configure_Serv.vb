''' <summary>
''' Titles the window with each navigated URL, replacing login and password with xxxx.
''' </summary>
Public Class Configure_Serv
    Private Sub Configure_Navigated() Handles WebBr.Navigated
        Me.Text = "Configuration du serveur " & WebBr.Url.ToString.Replace(Form1.Login, "xxxx").Replace(Form1.Pass, "xxxx")
    End Sub
End Class
