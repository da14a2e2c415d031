' Drives a remote board over TCP from a WinForms window, using a 200 ms timer that does one
' command and reply exchange per tick. The button and menu handlers only cache values and raise
' request flags. LanCmdSend turns at most one pending request into a command frame. LanDataRecv
' then reads a fixed 17-byte reply and updates the coordinate labels, the pen-down indicator and
' the calibration panel. Connect must succeed before the form loads, because Load starts the timer
' that uses the shared stream. An IOException stops polling, reports the error to the owning Form1
' and closes the form.
Imports System
Imports System.Net.Sockets
Imports System.Net
Imports System.IO
Imports System.Text

Public Class Form2

    ''' <summary>
    ''' Sent as R, G, B bytes in the PenColor command, and queued once at Load so the board starts
    ''' in yellow.
    ''' </summary>
    Private PenColor As Color = Color.Yellow            'ペンカラー( 初期値 黄)
    ''' <summary>
    ''' A size index from 1 to 4 sent as a single byte, not a pixel width; the menu icons only
    ''' illustrate it with diameters 3, 5, 9 and 11.
    ''' </summary>
    Private PenSize As Integer = 1                      'ペンサイズ( 1:サイズ１ 2:サイズ２ 3:サイズ３ 4:サイズ４ )
    ''' <summary>
    ''' Read only when a clear command is built, so changing it alone sends nothing.
    ''' </summary>
    Private LcdClearColor As Color = Color.Black        'クリアカラー（初期値 黒）
    ''' <summary>
    ''' Each request flag is set by a UI handler and cleared by LanCmdSend when its command is
    ''' written, so repeated clicks before a tick produce one send.
    ''' </summary>
    Private PenColReq As Boolean = False                'ペンカラー設定要求
    Private PenSizeReq As Boolean = False               'ペンサイズ設定要求
    Private LcdClearReq As Boolean = False              'LcdClear要求
    Private CalibrationReq As Boolean = False           'Calibration要求
    Private SendMsgReq As Boolean = False               'LcdMsg送信要求
    ''' <summary>
    ''' Filled by the message button and read only while SendMsgReq is set, so a second press before
    ''' the tick replaces the earlier text.
    ''' </summary>
    Private AsciiData() As Byte                         'ASCII化したTextBoxLcdMsg 
    ''' <summary>
    ''' Mirrors the calibration bit last seen in a reply, so the panel is only redrawn when that bit
    ''' changes.
    ''' </summary>
    Private CalibrationFlag As Boolean = False          'Calibration状態 ( False:解除 True:実行中 )
    ''' <summary>
    ''' Once set, ticks stop all communication; only Load resets it.
    ''' </summary>
    Private LanErrFlag As Boolean = False               'Lan通信エラーフラグ

    ''' <summary>
    ''' Shared by Connect and the timer path; stream is assigned only after a successful connect.
    ''' </summary>
    Private client As TcpClient                         'Tcp通信用インスタンス
    Private stream As NetworkStream

    'コンストラクター
    Public Sub New()
        InitializeComponent()

        ' ツールボタンのアイコンを作成
        ToolStripButtonPenColor.Image = New Bitmap(16, 16)
        ' The new bitmap stays transparent except for the square DrawColorBox fills, giving a
        ' colour swatch icon.
        DrawColorBox(ToolStripButtonPenColor.Image, PenColor)
        ToolStripButtonLcdColor.Image = New Bitmap(16, 16)
        DrawColorBox(ToolStripButtonLcdColor.Image, LcdClearColor)

        ' ペンサイズのアイコンを作成
        InitPen(PenSize1ToolStripMenuItem.Image, 3.0F)
        ' Diameters grow with the size index, and every circle is centred on the same point of the
        ' 16x16 icon.
        InitPen(PenSize2ToolStripMenuItem.Image, 5.0F)
        InitPen(PenSize3ToolStripMenuItem.Image, 9.0F)
        InitPen(PenSize4ToolStripMenuItem.Image, 11.0F)
        ' Matches the initial PenSize of 1.
        ToolStripDropDownButtonPenSize.Image = PenSize1ToolStripMenuItem.Image
    End Sub

    'TCPコネクション確認
    Public Function IsConnect() As Boolean
        ' A client whose underlying socket is Nothing counts as disconnected, the same as no
        ' client at all.
        If client IsNot Nothing AndAlso client.Client IsNot Nothing Then
            ' 接続済み
            If client.Connected = True Then
                ' Connected reflects the socket state as of its last operation, not a fresh probe
                ' of the peer.
                Return True
            End If
        End If
        ' 未接続
        Return False
    End Function

    'TCPコネクション処理
    Public Function Connect(ByVal address As IPAddress, ByVal port As Integer, ByRef errMsg As String) As Boolean
        'インスタンス生成（新規作成またはクローズ後）
        If client Is Nothing OrElse client.Client Is Nothing Then
            ' Recreating the client here lets Connect be retried after a failure, because the
            ' failure path closes the client.
            client = New TcpClient()
        End If
        ' コネクションに失敗している場合に接続する
        If (client.Connected = False) Then
            Try
                client.Connect(address, port)       'サーバーに接続する
                stream = client.GetStream()
                ' This stream is the one LanCmdSend and LanDataRecv use on every tick.
                Return True
            Catch ex As Exception
                ' errMsg is written only on failure, for the caller to display.
                errMsg = ex.Message                 'Connectのリターン値でエラー表示を行う。
                client.Close()
                Return False
            End Try
        End If

        ' An already connected client returns True and keeps its existing stream.
        Return True
    End Function

    'フォームLoad時の動作
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelTime.Text = Now.ToString                       ' 日付の表示
        ' At 200 ms the board is polled about five times a second.
        Timer1.Interval = 200                               ' タイマー時間設定
        Timer1.Enabled = True
        LanErrFlag = False
        ' Together with PenSizeReq this syncs the board on start; by send priority the colour goes
        ' on the first tick and the size on the second.
        PenColReq = True                                    ' ペンカラー初期設定要求（初期値 Yellow)
        PenSizeReq = True                                   ' ペンサイズ初期設定要求( 初期値 Pen Size 1)
        ' Enables the buttons and hides the calibration label until a reply reports calibration.
        CalibrationOFF()                                    ' キャリブレーションパネルを OFF 表示
    End Sub

    'フォームクローズ時の動作
    Private Sub Form2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Stopping the timer first keeps any tick from using the stream while the client closes.
        Timer1.Enabled = False                              ' タイマー動作停止

        If IsConnect() Then
            client.Close()                                  ' TCPクライアントをクローズする
            ' The form must be shown with a Form1 owner, or DirectCast throws here and below.
            DirectCast(Me.Owner, Form1).TextBoxMsg.Text += "TCPコネクション切断"     ' 通信ログ出力
        End If
        DirectCast(Me.Owner, Form1).Activate()              ' フォーカスを呼び出しフォームに移す
    End Sub

    ' メッセージ送信ボタン動作
    Private Sub ButtonTxMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTxMsg.Click
        ' Encoding.ASCII replaces characters outside ASCII with '?', so the board only ever
        ' receives 7-bit text.
        AsciiData = Encoding.ASCII.GetBytes(TextBoxLcdMsg.Text)    'TextBoxLcdMsgのテキスト（UNICODE)をASCIIデータに変換
        ' Empty text queues nothing and leaves the text box as it is.
        If (AsciiData.Length >= 1) Then                     'ASCIIデータが存在する場合
            TextBoxLcdMsg.Clear()
            SendMsgReq = True                               'メッセージ送信要求
        End If
        Me.ActiveControl = TextBoxLcdMsg                    'フォーカスをTextBoxLcdMsgに設定
    End Sub

    ' LCDクリアーボタン動作
    Private Sub ButtonLcdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLcdClear.Click
        ' The colour is read when the tick builds the command, not at the click.
        LcdClearReq = True                                  ' LcdClear要求
    End Sub

    ' キャリブレーションボタン動作
    Private Sub ButtonCalibration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCalibration.Click
        ' The UI switches to calibration mode only when a reply reports the calibration bit, not
        ' on this click.
        CalibrationReq = True                               'Calibration要求
    End Sub

    ' DisConnectボタン動作
    Private Sub ButtonDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisconnect.Click
        Me.Close()                                          ' フォームをクローズする - > FormClosing
    End Sub

    ' ペンカラー選択ボタン動作
    Private Sub ToolStripButtonPenColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPenColor.Click
        ColorDialog1.Color = PenColor                       ' ダイアログ初期値を現在の色に設定
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Picking the same colour again queues no resend.
            If (PenColor <> ColorDialog1.Color) Then        ' 色の変更があれば
                PenColor = ColorDialog1.Color               ' 選択した色をペンカラーとする
                DrawColorBox(ToolStripButtonPenColor.Image, PenColor) ' ToolStripButtonPenColorに色を付ける
                PenColReq = True                            ' ペン色の設定要求をセット
            End If
        End If
    End Sub
    ' LcdClearカラー選択ボタン動作
    Private Sub ToolStripButtonLcdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLcdColor.Click
        ColorDialog1.Color = LcdClearColor                  ' ダイアログ初期値を現在の色に設定
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' No request flag is set, so the new colour reaches the board only with the next
            ' clear.
            LcdClearColor = ColorDialog1.Color              ' 選択した色をLcdClear色とする
            DrawColorBox(ToolStripButtonLcdColor.Image, LcdClearColor)
        End If
    End Sub

    'ペンアイコンの描画処理
    Private Sub InitPen(ByRef image As Image, ByVal r As Single)
        ' ペン作成
        image = New Bitmap(16, 16)
        Dim gr As Graphics = Graphics.FromImage(image)
        ' The circle is centred at (7,7); for r = 11 it spans 1.5 to 12.5 on each axis.
        gr.FillEllipse(Brushes.Black, 7.0F - r / 2, 7.0F - r / 2, r, r)
    End Sub

    'ToolStripButtonPenColor　に色の付いた四角を描画する
    Private Sub DrawColorBox(ByVal image As Image, ByVal col As Color)
        Using gr As Graphics = Graphics.FromImage(image), brush As New SolidBrush(col)
            ' The 11x11 square at (3,3) leaves a 3-pixel margin on the top and left and 2 pixels
            ' on the right and bottom of the 16x16 icon.
            gr.FillRectangle(brush, 3, 3, 11, 11)
        End Using
    End Sub

    'ペンサイズドロップダウン動作
    Private Sub PenSize1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenSize1ToolStripMenuItem.Click
        ' The item's own icon is passed so the dropdown button shows the chosen size.
        PenSizeSelect(1, PenSize1ToolStripMenuItem.Image)
    End Sub
    Private Sub PenSize2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenSize2ToolStripMenuItem.Click
        PenSizeSelect(2, PenSize2ToolStripMenuItem.Image)
    End Sub
    Private Sub PenSize3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenSize3ToolStripMenuItem.Click
        PenSizeSelect(3, PenSize3ToolStripMenuItem.Image)
    End Sub
    Private Sub PenSize4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenSize4ToolStripMenuItem.Click
        PenSizeSelect(4, PenSize4ToolStripMenuItem.Image)
    End Sub

    'ペンサイズの選択処理
    Private Sub PenSizeSelect(ByVal NewPen As Integer, ByVal image As Image)
        ' Reselecting the current size neither changes the icon nor queues a command.
        If (PenSize <> NewPen) Then            ' サイズの変更があれば
            PenSize = NewPen
            ToolStripDropDownButtonPenSize.Image = image
            PenSizeReq = True
        End If
    End Sub

    ' LAN通信コマンドの送信処理
    Private Sub LanCmdSend()
        ' New Byte(1000) gives 1001 bytes, and only the first Leng of them are written.
        Dim Buffer() As Byte = New Byte(1000) {}      ' 送信バッファー

        Dim Leng As Integer
        ' Only one command goes out per tick, chosen in this priority order. Other pending
        ' requests stay set and go out on later ticks. If nothing is pending, the one-byte GetData
        ' command is sent so a reply is still returned.
        If (SendMsgReq = True) Then
            'メッセージ送信要求があれば
            Buffer(0) = LanCmd.TextMsg         ' コマンドコード
            ' The frame is the command byte followed by the raw text bytes, with no length field
            ' or terminator; for "Hi" Leng is 3.
            System.Array.Copy(AsciiData, 0, Buffer, 1, AsciiData.Length)
            Leng = AsciiData.Length + 1             ' コマンドの長さ
            SendMsgReq = False
        ElseIf (CalibrationReq = True) Then
            Buffer(0) = LanCmd.Calibration     ' コマンドコード
            Leng = 1                                ' コマンドの長さ
            CalibrationReq = False
        ElseIf (LcdClearReq = True) Then
            Buffer(0) = LanCmd.LcdClear        ' コマンドコード
            ' The colour bytes follow the command code in R, G, B order, the same layout as the
            ' pen colour command.
            Buffer(1) = LcdClearColor.R             ' 色設定
            Buffer(2) = LcdClearColor.G
            Buffer(3) = LcdClearColor.B
            Leng = 4                                ' コマンドの長さ
            LcdClearReq = False
        ElseIf (PenColReq = True) Then
            Buffer(0) = LanCmd.PenColor        ' コマンドコード
            Buffer(1) = PenColor.R                  ' 色設定
            Buffer(2) = PenColor.G
            Buffer(3) = PenColor.B
            Leng = 4                                ' コマンドの長さ
            PenColReq = False
        ElseIf (PenSizeReq = True) Then
            Buffer(0) = LanCmd.PenSize         ' コマンドコード
            ' PenSize is 1 to 4, so CByte always fits.
            Buffer(1) = CByte(PenSize)              ' サイズ
            Leng = 2                                ' コマンドの長さ
            PenSizeReq = False
        Else
            ' Sent when nothing is pending, so every tick still gets a reply to read.
            Buffer(0) = LanCmd.GetData         ' コマンドコード
            Leng = 1                                ' コマンドの長さ
        End If

        ' A write on a broken connection throws IOException, which Timer1_Tick handles.
        stream.Write(Buffer, 0, Leng)             ' 送信
    End Sub

    ' LAN通信データの受信処理
    Private Sub LanDataRecv()
        Dim Buffer As Byte() = New Byte(100) {}        ' 受信バッファー
        Dim bytesRead As Integer = 0
        ' Read may return fewer bytes than requested, so this loop accumulates them; asking only
        ' for 17 - bytesRead avoids consuming any bytes beyond this reply.
        Do While bytesRead < 17                         ' 17バイトの応答が揃うまで受信
            Dim length As Integer = stream.Read(Buffer, bytesRead, 17 - bytesRead)
            ' A Read result of 0 means the peer closed the connection, and the IOException routes
            ' it to the tick handler's error path.
            If (length = 0) Then Throw New IOException("基板が接続を切断しました")   ' 相手が切断した
            bytesRead += length
        Loop

        'TouchPanel の座標とステータスの表示更新
        lblXpos.Text = GetBigInt16(Buffer, 0).ToString()
        lblYpos.Text = GetBigInt16(Buffer, 2).ToString()
        lblXinp.Text = "0x" + GetBigInt16(Buffer, 4).ToString("X4")
        lblYinp.Text = "0x" + GetBigInt16(Buffer, 6).ToString("X4")
        lblXmin.Text = "0x" + GetBigInt16(Buffer, 8).ToString("X4")
        lblYmin.Text = "0x" + GetBigInt16(Buffer, 10).ToString("X4")
        lblXmax.Text = "0x" + GetBigInt16(Buffer, 12).ToString("X4")
        lblYmax.Text = "0x" + GetBigInt16(Buffer, 14).ToString("X4")
        ' Byte 16 carries the status bits tested against the LanCmdFlag masks.
        If ((Buffer(16) And LanCmdFlag.PenDown) <> 0) Then  ' ペンダウンセンサーのチェック
            PictureBoxPenDown.BackColor = Color.Red
        Else
            PictureBoxPenDown.BackColor = Color.DarkRed
        End If
        If ((Buffer(16) And LanCmdFlag.Calibration) <> 0) Then  '  キャリブレーションフラグのチェック
            ' The panel is updated only when the reported bit differs from CalibrationFlag.
            If (CalibrationFlag = False) Then
                CalibrationON()                         ' キャリブレーションパネルを ON表示
            End If
        Else
            If (CalibrationFlag = True) Then
                CalibrationOFF()                        ' キャリブレーションパネルを OFF表示
            End If
        End If
    End Sub

    ' キャリブレーションパネルの ON 表示処理
    Private Sub CalibrationON()
        ' Message, clear and calibration requests are blocked while the board calibrates, but
        ' polling and pen settings continue.
        ButtonCalibration.Enabled = False
        ButtonLcdClear.Enabled = False
        ButtonTxMsg.Enabled = False
        LabelCalibration.BackColor = Color.Orange
        LabelCalibration.ForeColor = Color.Aqua
        CalibrationFlag = True
    End Sub
    ' キャリブレーションパネルの OFF 表示処理
    Private Sub CalibrationOFF()
        ButtonCalibration.Enabled = True
        ButtonLcdClear.Enabled = True
        ButtonTxMsg.Enabled = True
        LabelCalibration.BackColor = SystemColors.Control
        ' Setting ForeColor equal to BackColor hides the label text without hiding the control.
        LabelCalibration.ForeColor = SystemColors.Control
        CalibrationFlag = False
    End Sub

    'ビッグインディアンのUInt16 を取り出す 
    Private Function GetBigInt16(ByVal value() As Byte, ByVal Index As Integer) As UInt16
        ' The first byte is the high byte; 0x12 followed by 0x34 gives 0x1234, which is 4660.
        Return (CType(value(Index), UInt16) << 8) + value(Index + 1)
    End Function

    ' タイマー動作
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        LabelTime.Text = Now.ToString                   ' 日付表示
        ' After an error, ticks only refresh the clock until the form closes.
        If (LanErrFlag = False) Then                    ' LanErrフラグがFalseの場合 処理実行
            Try
                ' Send always precedes receive, and LanDataRecv blocks the UI thread until the
                ' full 17-byte reply arrives.
                LanCmdSend()                            ' LAN通信コマンドの送信処理
                LanDataRecv()                           ' LAN通信データの受信処理
            Catch ex As IOException
                ' Only IOException is caught here; any other exception propagates out of the tick.
                LanErrFlag = True                       ' ErrFlagをセットすることで通信は停止する
                MessageBox.Show(ex.Message, "TCP/IP 通信エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DirectCast(Me.Owner, Form1).setErrorMsg("TCP/IP 通信エラー" + vbCrLf + ex.Message)
                client.Close()
                ' Closing the client first means IsConnect returns False in FormClosing, so the
                ' disconnect log line is not written on this path.
                Me.Close()
            End Try
        End If
    End Sub

End Class
