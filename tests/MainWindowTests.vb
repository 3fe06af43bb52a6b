''' <summary>
''' Checks the main window's starting state, how File open fills the upload window, and the checksum
''' calculator. Each test opens a fresh main window with ShowMain, which also drops the default
''' upload window, so its list and counts start empty.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub Start_ShowsBaudsPortsAndDisconnectDisabled()
        Using main = ShowMain()
            Assert.Equal("IntHexUp 2.0", main.Text)
            Assert.Equal({9600, 19200, 38400, 57600, 115200, 256000}, main.cmbbaud.Items.Cast(Of Integer)())
            Assert.Equal("9600", main.cmbbaud.Text)
            Assert.Equal({"COM1", "COM2"}, main.cmbport.Items.Cast(Of String)())
            Assert.Equal(0, main.cmbport.SelectedIndex)
            Assert.False(main.btnDisconnect.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FileOpen_ShowsFileAndSplitsItIntoLines()
        Dim text = ":0100000001FE" & vbCrLf & ":00000001FF" & vbCrLf
        Using main = ShowMain()
            ' The last line is stored without a line ending too, and not carried on to the next file.
            OpenHex(main, text.TrimEnd())
            Assert.Equal({":0100000001FE" & vbCrLf, ":00000001FF"}, Upload.ListBox1.Items.Cast(Of String)())
            Dim path = OpenHex(main, text)
            Assert.Equal(path, main.TextBox1.Text)
            Assert.Equal(text.Replace(vbCr, ""), main.rtbfile.Text.Replace(vbCr, ""))
            ' Label5 holds the file's character count with line endings included: 13 + 2 + 11 + 2
            ' = 28.
            Assert.Equal(text.Length.ToString(), Upload.Label5.Text)
            Assert.Equal({":0100000001FE" & vbCrLf, ":00000001FF" & vbCrLf}, Upload.ListBox1.Items.Cast(Of String)())
            Assert.Equal("2", Upload.text_totalnum.Text)
            Assert.Equal(2, Upload.ProgressBar1.Maximum)
        End Using
    End Sub

    ''' <summary>
    ''' Each case appends 256 minus the byte sum mod 256 as two hex digits. 01+00 = 1 gives FF, and
    ''' F1 gives 0F. The ten bytes A1..03 sum to 1227, which is 203 mod 256, and 256 - 203 = 53 =
    ''' 0x35. A lone last digit leaves the checksum as for "0100", and empty data gives 00.
    ''' </summary>
    <Theory>
    <InlineData("0100", "0100FF")>
    <InlineData("A1B2C3D4E5F600010203", "A171B9278F82DC43942B74")>
    <InlineData("F1", "F10F")>
    <InlineData("0100F", "0100FFF")>
    <InlineData("", "00")>
    Public Sub Calc_AppendsTwosComplementChecksum(ByVal data As String, ByVal expected As String)
        Using main = ShowMain()
            main.TextBox5.Text = data
            main.Button3.PerformClick()
            Assert.Equal(expected, main.TextBox2.Text)
        End Using
    End Sub
End Class
