' 基板 (LCD とタッチパネル) のスタンドイン。実機の代わりに 127.0.0.1 で Form2 のコマンドに応答する。
' タッチは標準入力から: "X Y" でペンダウン (パネルの生の読み取り値)、"up" でペンアップ。
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Answers binary commands from one loopback TCP client at a time, while a background thread reads
''' simulated pen touches from standard input, and both sides change the shared pen and calibration
''' state only under StateLock. Each read from the socket is handled as one whole command, with its
''' first byte choosing the action, and is always answered with a 17-byte state record. After a
''' calibration command, the first touch sets the minimum raw values and the next touch sets the
''' maximums. Clear and text commands are only printed to the console.
''' </summary>
Module Board

    Private Const DefaultPort As Integer = 5000         ' Form1 のポート番号の初期値
    Private Const LcdWidth As Integer = 480             ' LCD の大きさ
    Private Const LcdHeight As Integer = 272

    Private ReadOnly StateLock As New Object
    Private PenDown As Boolean = False                  ' ペンダウン状態
    Private Xinp As Integer = 0                         ' タッチパネルの生の読み取り値
    Private Yinp As Integer = 0
    Private Xmin As Integer = 0                         ' キャリブレーション範囲 (12ビット AD)
    Private Ymin As Integer = 0
    Private Xmax As Integer = &HFFF
    Private Ymax As Integer = &HFFF
    Private Calibrating As Boolean = False              ' キャリブレーション実行中
    Private CalibrationTouches As Integer = 0           ' キャリブレーション中のタッチ数
    Private PenColor() As Byte = {0, 0, 0}              ' 受信したペンカラー (R,G,B)
    Private PenSize As Integer = 0                      ' 受信したペンサイズ

    Sub Main(ByVal args() As String)
        Dim port As Integer = DefaultPort
        If args.Length >= 1 Then port = Integer.Parse(args(0))

        Dim touchThread As New Thread(AddressOf ReadTouches)
        touchThread.IsBackground = True
        touchThread.Start()

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" + port.ToString())
        Do
            Using client As TcpClient = listener.AcceptTcpClient()     ' 一度に一つの接続だけを扱う
                Try
                    Serve(client.GetStream())
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    ' 一つの接続のコマンドに応答する (クライアントが閉じるまで)
    Private Sub Serve(ByVal stream As NetworkStream)
        Dim buffer() As Byte = New Byte(1000) {}
        Do
            Dim length As Integer = stream.Read(buffer, 0, buffer.Length)
            If length = 0 Then Return                       ' クライアントが切断した
            Dim reply() As Byte
            SyncLock StateLock
                Execute(buffer, length)
                reply = MakeReply()
            End SyncLock
            stream.Write(reply, 0, reply.Length)
        Loop
    End Sub

    ' コマンドの実行
    Private Sub Execute(ByVal cmd() As Byte, ByVal length As Integer)
        Select Case CType(cmd(0), LanCmd)
            Case LanCmd.PenColor
                PenColor = New Byte() {cmd(1), cmd(2), cmd(3)}
                Console.WriteLine("PenColor {0},{1},{2}", cmd(1), cmd(2), cmd(3))
            Case LanCmd.PenSize
                PenSize = cmd(1)
                Console.WriteLine("PenSize {0}", PenSize)
            Case LanCmd.LcdClear
                Console.WriteLine("LcdClear {0},{1},{2}", cmd(1), cmd(2), cmd(3))
            Case LanCmd.TextMsg
                Console.WriteLine("TextMsg {0}", Encoding.ASCII.GetString(cmd, 1, length - 1))
            Case LanCmd.Calibration
                Calibrating = True
                CalibrationTouches = 0
                Console.WriteLine("Calibration started")
        End Select
    End Sub

    ' 応答: ビッグエンディアンの16ビット値8個 (オフセット 0～14) とステータス (オフセット 16)
    Private Function MakeReply() As Byte()
        Dim reply() As Byte = New Byte(16) {}
        Dim values() As Integer = {ToLcd(Xinp, Xmin, Xmax, LcdWidth), ToLcd(Yinp, Ymin, Ymax, LcdHeight), Xinp, Yinp, Xmin, Ymin, Xmax, Ymax}
        For i As Integer = 0 To values.Length - 1
            reply(i * 2) = CByte((values(i) >> 8) And &HFF)
            reply(i * 2 + 1) = CByte(values(i) And &HFF)
        Next
        Dim status As LanCmdFlag = LanCmdFlag.None
        If PenDown Then status = status Or LanCmdFlag.PenDown
        If Calibrating Then status = status Or LanCmdFlag.Calibration
        reply(16) = CByte(status)
        Return reply
    End Function

    ' 生の読み取り値をキャリブレーション範囲から LCD の座標に変換する
    Private Function ToLcd(ByVal raw As Integer, ByVal min As Integer, ByVal max As Integer, ByVal size As Integer) As Integer
        If max = min Then Return 0
        Dim pos As Integer = (raw - min) * (size - 1) \ (max - min)
        Return Math.Max(0, Math.Min(size - 1, pos))
    End Function

    ' 標準入力からタッチを読む
    Private Sub ReadTouches()
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            Dim parts() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim x, y As Integer
            SyncLock StateLock
                If parts.Length = 1 AndAlso parts(0) = "up" Then
                    PenDown = False
                ElseIf parts.Length = 2 AndAlso Integer.TryParse(parts(0), x) AndAlso Integer.TryParse(parts(1), y) _
                        AndAlso x >= 0 AndAlso x <= &HFFFF AndAlso y >= 0 AndAlso y <= &HFFFF Then
                    Touch(x, y)
                Else
                    Console.WriteLine("touch: ""X Y"" or ""up""")
                End If
            End SyncLock
            line = Console.ReadLine()
        Loop
    End Sub

    ' ペンダウン。キャリブレーション中は 1回目で Xmin,Ymin、2回目で Xmax,Ymax を設定する
    Private Sub Touch(ByVal x As Integer, ByVal y As Integer)
        PenDown = True
        Xinp = x
        Yinp = y
        If Calibrating Then
            CalibrationTouches += 1
            If CalibrationTouches = 1 Then
                Xmin = x
                Ymin = y
            Else
                Xmax = x
                Ymax = y
                Calibrating = False
            End If
        End If
    End Sub

End Module
