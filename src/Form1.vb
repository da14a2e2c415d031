Imports System.Net

Public Class Form1

    ' 接続ボタン動作
    Private Sub ButtonConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConnect.Click
        Dim address As IPAddress = Nothing
        Dim port As Integer
        Dim errMsg As String = ""

        If Not IPAddress.TryParse(TextBoxIpAddress.Text.Trim(), address) Then    ' IPアドレスのチェック
            WriteMsg("IPアドレスが正しくありません : " + TextBoxIpAddress.Text)
            Return
        End If
        ' Integer.TryParse fails on empty or non-numeric text, so "abc" and "" are rejected like
        ' "70000" (above MaxPort, 65535); the bound "<= MinPort" also rejects port 0.
        If Not Integer.TryParse(TextBoxPort.Text.Trim(), port) OrElse port <= IPEndPoint.MinPort OrElse port > IPEndPoint.MaxPort Then ' ポート番号のチェック
            WriteMsg("ポート番号が正しくありません : " + TextBoxPort.Text)
            Return
        End If

        ' Form2 here is the VB default instance, so every click works on the same form until it is
        ' disposed; errMsg is logged only when Connect returns False.
        If Form2.Connect(address, port, errMsg) Then                              ' TCPコネクション接続
            WriteMsg("TCPコネクション接続 " + address.ToString() + " : " + port.ToString())
            ' Setting Owner puts the window in Form1.OwnedForms, which the tests use to find it.
            Form2.Owner = Me                                                      ' Form2 の呼び出しフォームとする
            Form2.Show()
        Else
            WriteMsg(errMsg)                                                      ' 接続エラー表示
        End If
    End Sub

    ' 通信エラーメッセージの表示 (Form2 から呼ばれる)
    Public Sub setErrorMsg(ByVal msg As String)
        ' Goes through WriteMsg, so a line that Form2 left open is closed before the error is
        ' added.
        WriteMsg(msg)
    End Sub

    ' 通信ログ出力 (1行ずつ追加する)
    Private Sub WriteMsg(ByVal msg As String)
        ' Without the TextLength check, the first message in an empty box would get a blank line
        ' above it.
        If TextBoxMsg.TextLength > 0 AndAlso Not TextBoxMsg.Text.EndsWith(vbCrLf) Then
            TextBoxMsg.AppendText(vbCrLf)                                         ' Form2 が改行なしで追加した行を閉じる
        End If
        TextBoxMsg.AppendText(msg + vbCrLf)
    End Sub

End Class
