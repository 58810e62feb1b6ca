''' <summary>
''' Copies the IP and three ports of every server slot from 1 to 127 that Form1 flags as Lan into
''' its own parallel arrays, and lists them. The apply button then requests a TCP port mapping for
''' each copied port through UPnPNATHelper and logs success or failure per port. Pb.Maximum carries
''' the loop bound from Load to the apply loop, so applying depends on Load having run.
''' </summary>
Public Class Upnp
  Public SerialPort(128) As String
  Public WebPort(128) As String
  Public RtpPort(128) As String
  Public EndPoint(128) As String

  Private Sub Upnp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ResultList.Items.Clear()
    Pb.Minimum = 1
    Pb.Maximum = 0
    Dim u As Integer = 1
    ' Slot 0 and slot 128 are never read, and the loop exits with u at 128, which becomes
    ' Pb.Maximum.
    While u <> 128

      If Form1.Lan(u) = True Then
        EndPoint(u) = Form1.Ip(u)
        ResultList.Items.Add("Serveur " & u & "-" & EndPoint(u))
        SerialPort(u) = Form1.SerialPort(u)
        ResultList.Items.Add(SerialPort(u))
        WebPort(u) = Form1.WebPort(u)
        ResultList.Items.Add(WebPort(u))
        RtpPort(u) = Form1.RtpPort(u)
        ResultList.Items.Add(RtpPort(u))
        ResultList.Items.Add("---")
      End If

      u = u + 1
    End While
    Pb.Maximum = u
  End Sub

  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    Close()
  End Sub

  Private Sub Appliquer_Btn_Click() Handles Appliquer_Btn.Click
    ResultList.Items.Clear()
    Dim u As Integer = 1
    While u <> Pb.Maximum
      ' Slots not copied at Load still hold Nothing, which VB treats as equal to "", so they are
      ' skipped.
      If EndPoint(u) <> "" Then
        ResultList.Items.Add("Serveur " & u & "-" & EndPoint(u))
        ' CInt runs before PAdd's Try block, so a non-numeric port string raises here instead of
        ' being logged as a failure.
        PAdd(EndPoint(u), CInt(WebPort(u)), "Dorvovia_Web_" & u.ToString)
        PAdd(EndPoint(u), CInt(SerialPort(u)), "Dorvovia_Serial_" & u.ToString)
        PAdd(EndPoint(u), CInt(RtpPort(u)), "Dorvovia_Rtp_" & u.ToString)

        ResultList.Items.Add("---")
      End If
      Pb.Value = u

      u = u + 1
    End While

  End Sub

  Private Sub PAdd(Adress As String, Port As Integer, Desc As String)

    Try
      ' The same number serves as both external and internal port. If the call throws, only the
      ' failure line is added.
      UPnPNATHelper.Add(Port, "tcp", Port, Adress, True, Desc)

    Catch ex As Exception
      ResultList.Items.Add(Port & " -Echec")
      Exit Sub
    End Try
    ResultList.Items.Add(Port & " -Succès")
  End Sub

End Class
