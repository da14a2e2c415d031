' LAN ウィンドウ (Form2) の各動作。Form1 の接続ボタンで開き、TestBoard が基板として応答する。
Public Class Form2Tests

    <Fact>
    Public Sub OpeningSendsPenColorThenPenSizeThenGetData()
        Using board As New TestBoard()
            board.Open()

            ' The opening sequence is 0x31 with three colour bytes, then 0x32 with size 1, then
            ' GetData (0x30) polls.
            Assert.Equal(New Byte() {&H31, &HFF, &HFF, &H0}, board.NextCommand())
            Assert.Equal(New Byte() {&H32, &H1}, board.NextCommand())
            Assert.Equal(New Byte() {&H30}, board.NextCommand())
            ' A second 0x30 shows that polling repeats after each reply.
            Assert.Equal(New Byte() {&H30}, board.NextCommand())
        End Using
    End Sub

    <Fact>
    Public Sub MonitorShowsTheReplyValuesAndPenDown()
        Using board As New TestBoard()
            Dim lan As Form2 = board.Open()
            ' Worked reply: bytes 01 2C give 300 for lblXpos and 00 C8 give 200 for lblYpos; 0A BC
            ' is shown as "0x0ABC" in four hex digits, and the status byte 0x80 sets pen down.
            Dim touched As Byte() = {&H1, &H2C, &H0, &HC8, &HA, &HBC, &H12, &H34, &H0, &H10, &H0, &H20, &HF, &HF0, &HE, &HD0, &H80}
            board.Reply = touched
            TestBoard.WaitUntil(Function() lan.lblXpos.Text = "300")

            Assert.Equal("200", lan.lblYpos.Text)
            Assert.Equal("0x0ABC", lan.lblXinp.Text)
            Assert.Equal("0x1234", lan.lblYinp.Text)
            Assert.Equal("0x0010", lan.lblXmin.Text)
            Assert.Equal("0x0020", lan.lblYmin.Text)
            Assert.Equal("0x0FF0", lan.lblXmax.Text)
            Assert.Equal("0x0ED0", lan.lblYmax.Text)
            Assert.Equal(Color.Red, lan.PictureBoxPenDown.BackColor)

            ' In an all-zero reply the position is 0 and the 0x80 bit is clear, so the pen-down
            ' box turns DarkRed.
            board.Reply = New Byte(16) {}
            TestBoard.WaitUntil(Function() lan.lblXpos.Text = "0")
            Assert.Equal(Color.DarkRed, lan.PictureBoxPenDown.BackColor)

            ' TestBoard then sends 8 bytes, waits 50 ms and sends the other 9; lblYmax comes from
            ' offsets 14–15, so it shows that both parts were joined.
            board.SplitReply = True                                  ' 応答が分かれて届いても 17 バイト揃えて表示する
            board.Reply = touched
            TestBoard.WaitUntil(Function() lan.lblXpos.Text = "300")
            Assert.Equal("0x0ED0", lan.lblYmax.Text)
            Assert.Equal(Color.Red, lan.PictureBoxPenDown.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub CalibrationIsSentAndItsFlagLocksTheButtons()
        Using board As New TestBoard()
            Dim lan As Form2 = board.Open()
            ' WaitGetData drops the opening PenColor and PenSize commands, so the next NextCommand
            ' returns what the button sends.
            board.WaitGetData()
            lan.ButtonCalibration.PerformClick()
            Assert.Equal(New Byte() {&H35}, board.NextCommand())

            Dim calibrating As Byte() = New Byte(16) {}
            ' Status 0x40 is the calibration flag; while it is set, all three buttons are disabled
            ' and the label is Aqua.
            calibrating(16) = &H40
            board.Reply = calibrating
            TestBoard.WaitUntil(Function() Not lan.ButtonCalibration.Enabled)
            Assert.False(lan.ButtonLcdClear.Enabled)
            Assert.False(lan.ButtonTxMsg.Enabled)
            Assert.Equal(Color.Aqua, lan.LabelCalibration.ForeColor)

            ' When a reply arrives without the flag, the buttons are enabled again and the label
            ' colour goes back to SystemColors.Control.
            board.Reply = New Byte(16) {}
            TestBoard.WaitUntil(Function() lan.ButtonCalibration.Enabled)
            Assert.True(lan.ButtonLcdClear.Enabled)
            Assert.True(lan.ButtonTxMsg.Enabled)
            Assert.Equal(SystemColors.Control, lan.LabelCalibration.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub TextMessageIsSentAsAsciiAndEmptyTextSendsNothing()
        Using board As New TestBoard()
            Dim lan As Form2 = board.Open()
            board.WaitGetData()
            lan.TextBoxLcdMsg.Text = "Hi LCD"
            lan.ButtonTxMsg.PerformClick()

            Assert.Equal("", lan.TextBoxLcdMsg.Text)
            ' 0x34 is followed by the ASCII bytes of "Hi LCD" with no terminator, and the box is
            ' cleared after sending.
            Assert.Equal(New Byte() {&H34, &H48, &H69, &H20, &H4C, &H43, &H44}, board.NextCommand())

            lan.ButtonTxMsg.PerformClick()
            ' Receiving a 0x30 poll here means the click with empty text sent no 0x34.
            Assert.Equal(New Byte() {&H30}, board.NextCommand())
        End Using
    End Sub

    <Fact>
    Public Sub LcdClearSendsTheClearColor()
        Using board As New TestBoard()
            Dim lan As Form2 = board.Open()
            board.WaitGetData()
            lan.ButtonLcdClear.PerformClick()

            ' The LCD clear command is 0x33 followed by three colour bytes, all zero here.
            Assert.Equal(New Byte() {&H33, &H0, &H0, &H0}, board.NextCommand())
        End Using
    End Sub

    <Fact>
    Public Sub PenSizeIsSentOnlyWhenItChanges()
        Using board As New TestBoard()
            Dim lan As Form2 = board.Open()
            board.WaitGetData()
            lan.PenSize3ToolStripMenuItem.PerformClick()

            ' A size change sends 0x32 with the new size, and the drop-down takes the chosen
            ' item's image.
            Assert.Equal(New Byte() {&H32, &H3}, board.NextCommand())
            Assert.Same(lan.PenSize3ToolStripMenuItem.Image, lan.ToolStripDropDownButtonPenSize.Image)

            lan.PenSize3ToolStripMenuItem.PerformClick()
            ' Choosing size 3 again sends no 0x32, so the next command seen is a poll.
            Assert.Equal(New Byte() {&H30}, board.NextCommand())
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectClosesTheWindowAndTheConnection()
        Using board As New TestBoard()
            Dim lan As Form2 = board.Open()
            board.WaitGetData()
            lan.ButtonDisconnect.PerformClick()

            Assert.True(lan.IsDisposed)
            ' StreamEnded becomes True only after the board's Read returns 0, which shows that
            ' Form2 closed the socket.
            TestBoard.WaitUntil(Function() board.StreamEnded)
            Assert.Contains("TCPコネクション切断", board.Form1.TextBoxMsg.Text)
        End Using
    End Sub

End Class
