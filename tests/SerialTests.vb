Public Class SerialTests
    ''' <summary>
    ''' Each record's bytes add to 0 mod 256, so the board answers Y. For example, 01+00+00+00+01+FE
    ''' = 0x100.
    ''' </summary>
    Const Record1 = ":0100000001FE", Record2 = ":020010000102EB", Record3 = ":00000001FF"
    ''' <summary>
    ''' These are Record2's bytes with EC in place of EB, summing to 257, so the board answers Z.
    ''' </summary>
    Const BadRecord = ":020010000102EC"

    <Fact>
    Public Sub Refresh_FillsPortListAnew()
        Using main = ShowMain()
            ' A stale entry shows that refresh replaces the list instead of adding to it.
            main.cmbport.Items.Add("COM9")
            main.refreshport.PerformClick()
            Assert.Equal({"COM1", "COM2"}, main.cmbport.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub PickPortOrBaud_SetsClosedPortAndRefusesOpenOne()
        Using main = ShowMain()
            main.cmbport.SelectedIndex = 1
            main.cmbbaud.SelectedIndex = 4
            Assert.Equal("COM2", main.SerialPort1.PortName)
            Assert.Equal(115200, main.SerialPort1.BaudRate)
            main.btnconnect.PerformClick()
            ' With the port open, picking a port or baud shows this message and leaves the port's
            ' settings unchanged.
            Assert.Equal("Valid only if port is Closed", Answer(Sub() main.cmbport.SelectedIndex = 0))
            Assert.Equal("Valid only if port is Closed", Answer(Sub() main.cmbbaud.SelectedIndex = 0))
            Assert.Equal("COM2", main.SerialPort1.PortName)
            Assert.Equal(115200, main.SerialPort1.BaudRate)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectDisconnect_OpensChosenPortAndTurnsButtons()
        Using main = ShowMain()
            main.cmbport.SelectedIndex = 1
            main.cmbbaud.SelectedIndex = 1
            main.btnconnect.PerformClick()
            Assert.True(main.SerialPort1.IsOpen)
            Assert.Equal({"COM2", "19200", "None", "One", "8"}, {main.SerialPort1.PortName, main.SerialPort1.BaudRate.ToString(),
                         main.SerialPort1.Parity.ToString(), main.SerialPort1.StopBits.ToString(), main.SerialPort1.DataBits.ToString()})
            Assert.False(main.btnconnect.Enabled)
            Assert.True(main.btnDisconnect.Enabled)
            main.btnDisconnect.PerformClick()
            Assert.False(main.SerialPort1.IsOpen)
            Assert.True(main.btnconnect.Enabled)
            Assert.False(main.btnDisconnect.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Receive_AppendsAnswerToRxAndCountsIt()
        Using main = ConnectMain()
            ' Writing straight to the port makes the board answer Z to a non-record line. The
            ' answer reaches Rtbreceived through DataReceived, and Label_Rs counts it.
            main.SerialPort1.Write("hello" & vbCr)
            Assert.True(WaitFor(Function() main.Rtbreceived.Text = "Z"))
            Assert.Equal("1", Upload.Label_Rs.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Send_WritesLineWhenConnectedAndShowsErrorWhenNot()
        Dim board = CatchBoard()
        Using main = ConnectMain()
            main.txtsend.Text = "hello"
            main.btnsend.PerformClick()
            Assert.True(WaitFor(Function() main.Rtbreceived.Text = "Z"))
            ' The board printed the line with its answer, so btnsend ended the text with a line
            ' break.
            Assert.Equal("hello Z" & vbLf, board.ToString())
            main.btnDisconnect.PerformClick()
            ' After disconnecting, sending shows the port's own closed message and nothing more
            ' reaches the board.
            Assert.Equal("The port is closed.", Answer(Sub() main.btnsend.PerformClick()))
            Assert.Equal("hello Z" & vbLf, board.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub Upload_SendsEachLineOnY()
        Dim board = CatchBoard()
        Using main = ConnectMain()
            OpenHex(main, Record1 & vbCrLf & Record2 & vbCrLf & Record3 & vbCrLf)
            main.btnupload.PerformClick()
            Assert.True(Upload.Visible)
            ' The upload is done when the bar reaches the line count, 3, and the send timer has
            ' stopped.
            Assert.True(WaitFor(Function() Upload.ProgressBar1.Value = 3 AndAlso Not main.Timer_Send.Enabled))
            Assert.Equal("3", Upload.Label_Yy.Text)
            Assert.Equal(String.Join(vbLf, Record1 & " Y", Record2 & " Y", Record3 & " Y", ""), board.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub UploadWithBadRecord_CountsZAndStopsThere()
        Dim board = CatchBoard()
        Using main = StartUploadWithBadRecord()
            Assert.True(WaitFor(Function() Val(Upload.Label_Zs.Text) >= 3))
            ' Progress stays at the first record, since each Z has the bad record sent again
            ' instead of the next one.
            Assert.Equal(1, Upload.ProgressBar1.Value)
            Assert.StartsWith(String.Join(vbLf, Record1 & " Y", BadRecord & " Z", BadRecord & " Z", BadRecord & " Z"), board.ToString())
            main.Button_uplstop.PerformClick()
            ' Waiting for the send timer to stop keeps a send from running after the window is
            ' disposed.
            WaitFor(Function() Not main.Timer_Send.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UploadWithBadFirstRecord_ResendsItOnZ()
        Dim board = CatchBoard()
        Using main = ConnectMain()
            OpenHex(main, BadRecord & vbCrLf & Record3 & vbCrLf)
            main.btnupload.PerformClick()
            ' With the retry timer off, only "Z" has the line sent again.
            main.Timer_Send.Enabled = False
            Assert.True(WaitFor(Function() Val(Upload.Label_Zs.Text) >= 3))
            Assert.StartsWith(String.Join(vbLf, BadRecord & " Z", BadRecord & " Z", BadRecord & " Z"), board.ToString())
            main.Button_uplstop.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub CloseUpload_HidesUploadWindowAndStopsSending()
        Dim board = CatchBoard()
        Using main = StartUploadWithBadRecord()
            Assert.True(WaitFor(Function() Val(Upload.Label_Zs.Text) >= 1))
            main.Button_uplstop.PerformClick()
            ' This snapshot of what the board got when stopping is compared after the timer halts,
            ' proving that nothing more was sent.
            Dim sent = board.ToString()
            Assert.False(Upload.Visible)
            Assert.True(WaitFor(Function() Not main.Timer_Send.Enabled))
            Assert.Equal(sent, board.ToString())
        End Using
    End Sub

    ' Connects and starts uploading a file whose second record has a wrong checksum.
    Private Function StartUploadWithBadRecord() As IntHexUp.Form1
        Dim main = ConnectMain()
        OpenHex(main, Record1 & vbCrLf & BadRecord & vbCrLf & Record3 & vbCrLf)
        main.btnupload.PerformClick()
        Return main
    End Function
End Class
