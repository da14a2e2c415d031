Imports System.Net
Imports System.Net.Sockets

Public Class Form1Tests

    <Fact>
    Public Sub ConnectOpensTheLanWindowOwnedByForm1()
        ' Dispose of TestBoard closes the LAN window, then Form1, then stops the listener, so each
        ' test leaves no forms open.
        Using board As New TestBoard()
            Dim lan As Form2 = board.Open()

            Assert.True(lan.Visible)
            Assert.Same(board.Form1, lan.Owner)
            Assert.Contains("TCPコネクション接続 127.0.0.1 : " + board.Port.ToString(), board.Form1.TextBoxMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RefusedConnectionIsLoggedAndConnectingAgainWorks()
        ' Port 0 lets the OS pick a free port; stopping the probe leaves nothing listening there,
        ' so the connect below is refused.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()                                        ' このポートは接続を拒否する

        Dim form1 As New Form1()
        form1.Show()
        form1.TextBoxIpAddress.Text = "127.0.0.1"
        form1.TextBoxPort.Text = port.ToString()
        form1.ButtonConnect.PerformClick()

        ' An empty OwnedForms shows that the failure path never set Owner or showed Form2.
        Assert.Empty(form1.OwnedForms)
        ' Only non-empty text is checked, because the error wording comes from Form2.Connect.
        Assert.NotEqual("", form1.TextBoxMsg.Text.Trim())
        Assert.DoesNotContain("TCPコネクション接続", form1.TextBoxMsg.Text)

        ' A new listener on the same port makes the second click succeed; assigning Form1 lets
        ' Dispose close it.
        Using board As New TestBoard(port)
            board.Form1 = form1                             ' 終了時に閉じる
            form1.ButtonConnect.PerformClick()
            Assert.True(form1.OwnedForms.OfType(Of Form2)().Single().Visible)
            Assert.Contains("TCPコネクション接続", form1.TextBoxMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InvalidAddressOrPortIsReportedAndNothingConnects()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim form1 As New Form1()
        form1.Show()
        form1.TextBoxPort.Text = DirectCast(listener.LocalEndpoint, IPEndPoint).Port.ToString()
        ' With the address empty, IPAddress.TryParse fails and the click returns before the port
        ' is checked.
        form1.ButtonConnect.PerformClick()                  ' アドレスが空
        Assert.Contains("IPアドレス", form1.TextBoxMsg.Text)

        form1.TextBoxIpAddress.Text = "127.0.0.1"
        form1.TextBoxPort.Text = "70000"
        form1.ButtonConnect.PerformClick()
        Assert.Contains("ポート番号", form1.TextBoxMsg.Text)

        Assert.Empty(form1.OwnedForms)
        ' Pending() is False, so neither click reached the listener.
        Assert.False(listener.Pending())
        form1.Close()
        listener.Stop()
    End Sub

End Class
