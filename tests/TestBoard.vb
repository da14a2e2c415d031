' テスト用の基板: 127.0.0.1 の TcpListener で Form2 のコマンドを受け、テストが作った 17 バイトの応答を返す。
Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Class TestBoard
    Implements IDisposable

    Private ReadOnly listener As TcpListener
    ''' <summary>
    ''' This is the thread-safe hand-off between the serve thread, which adds, and the test thread,
    ''' which takes through NextCommand.
    ''' </summary>
    Friend ReadOnly Commands As New BlockingCollection(Of Byte())    ' 受信したコマンド
    ''' <summary>
    ''' It is read once per command into a local, so a test swapping Reply in the middle of a split
    ''' send cannot mix two replies.
    ''' </summary>
    Friend Reply As Byte() = New Byte(16) {}                         ' 応答データ
    Friend StreamEnded As Boolean = False                            ' クライアントが切断した
    Friend SplitReply As Boolean = False                             ' 応答を 2 回に分けて送る
    Friend Form1 As Form1

    ''' <summary>
    ''' The default port 0 lets the OS choose a free port, and Port reports the real one.
    ''' </summary>
    Public Sub New(Optional ByVal port As Integer = 0)
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim serveThread As New Thread(AddressOf Serve)
        serveThread.IsBackground = True
        serveThread.Start()
    End Sub

    Friend ReadOnly Property Port() As Integer
        Get
            Return DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve()
        Try
            ' Only one client is accepted, so the board serves a single connection for its
            ' lifetime.
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim buffer() As Byte = New Byte(1000) {}
                ' Each Read result is recorded as one command, so commands that arrive in one
                ' segment would be stored as one entry.
                Dim length As Integer = stream.Read(buffer, 0, buffer.Length)
                Do While length > 0
                    Commands.Add(buffer.Take(length).ToArray())
                    Dim sent As Byte() = Reply
                    If SplitReply Then
                        ' For a 17-byte reply this sends bytes 0–7, then bytes 8–16.
                        stream.Write(sent, 0, 8)
                        Thread.Sleep(50)
                        stream.Write(sent, 8, sent.Length - 8)
                    Else
                        stream.Write(sent, 0, sent.Length)
                    End If
                    length = stream.Read(buffer, 0, buffer.Length)
                Loop
                ' The loop ends when Read returns 0, meaning the client closed its side.
                StreamEnded = True
            End Using
        Catch ex As Exception                                        ' リスナー停止
        End Try
    End Sub

    ' Form1 を表示して接続ボタンを押し、開いた LAN ウィンドウを返す
    Friend Function Open() As Form2
        Form1 = New Form1()
        Form1.Show()
        Form1.TextBoxIpAddress.Text = "127.0.0.1"
        Form1.TextBoxPort.Text = Port.ToString()
        Form1.ButtonConnect.PerformClick()
        ' Single throws if the connect failed and no Form2 is owned.
        Return Form1.OwnedForms.OfType(Of Form2)().Single()
    End Function

    ' 初期設定のコマンドが終わり、最初の GetData を受けるまで待つ
    Friend Sub WaitGetData()
        ' Commands are discarded until the first GetData (0x30) is taken.
        Do
        Loop Until NextCommand()(0) = &H30
    End Sub

    Friend Function NextCommand() As Byte()
        Dim cmd As Byte() = Nothing
        ' Polling through WaitUntil keeps the UI responsive and throws TimeoutException after 5
        ' seconds with no command.
        WaitUntil(Function() Commands.TryTake(cmd))
        Return cmd
    End Function

    ' メッセージを処理しながら条件が成り立つまで待つ (最大 5 秒)
    Friend Shared Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim deadline As DateTime = Now.AddSeconds(5)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException()
            ' DoEvents lets the UI thread handle Form2's pending messages while the test thread
            ' waits.
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form1 IsNot Nothing Then
            ' The owned windows are closed before Form1, so the LAN window shuts down its
            ' connection first.
            For Each owned As Form In Form1.OwnedForms                ' LAN ウィンドウを先に閉じる
                owned.Close()
            Next
            Form1.Close()
        End If
        ' This also ends Serve if it is still waiting in AcceptTcpClient.
        listener.Stop()
    End Sub

End Class
