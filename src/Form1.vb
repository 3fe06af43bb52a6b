' Sends a text file to a serial device one line at a time and waits for a one-character reply
' before each next line; it also has a manual connect-and-send panel and a checksum calculator.
' Loading a file splits it into lines in Form_upload's list box, and the upload click sends the
' first line. A "Y" reply sends the next line, a "Z" reply resends the current one, and each
' Timer_Send tick resends it too. The list index lx, the current line hexcommand and upload_mode
' are shared by all these handlers. Every error handler stops the timer and leaves upload mode.
Imports System.IO.Ports

Public Class Form1
    ''' <summary>
    ''' Holds the line being sent during upload, and is reused to build each line while a file is
    ''' loaded.
    ''' </summary>
    Private hexcommand As String
    ''' <summary>
    ''' lx is the list index of the next line to read; after a successful read it is one past the
    ''' line just sent.
    ''' </summary>
    Private x, lx As Double

    Private schar, rxchar, sendstring As String
    Private myPort As Array
    ''' <summary>
    ''' Counters shown on Form_upload: Y replies, Z replies, timer resends, received chunks and
    ''' lines sent.
    ''' </summary>
    Dim ys, zs, retrys, rs, ts As Double
    Dim upload_mode As Byte        '0: idle  1: uploading
    Dim original_string, replace_string As String
    Dim replace_item As Double
    Dim parancssor As String
    Dim command_start As String
    Dim pos1, pos2 As Integer
    Dim CMD_HEXpathandFileName As String
    Dim CMD_port As String
    Dim CMD_baud As String
    Dim CMD_databit As String
    Dim CMD_parity As String
    Dim CMD_Sbit As String
    Dim CMD_TempString1 As String
    Dim CMD_String As String


    Declare Sub Sleep Lib "kernel32" (ByVal milliseconds As Long)

    ''' <summary>
    ''' Fills the baud choices and the port list and selects the first of each; with no ports,
    ''' Items.Item(0) raises an error, so btnDisconnect is left as the designer set it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo hiba

        upload_mode = 0

        parancssor = Command()

        myPort = System.IO.Ports.SerialPort.GetPortNames()
        cmbbaud.Items.Add(9600)
        cmbbaud.Items.Add(19200)
        cmbbaud.Items.Add(38400)
        cmbbaud.Items.Add(57600)
        cmbbaud.Items.Add(115200)
        cmbbaud.Items.Add(256000)
        Dim i As Integer
        For i = 0 To UBound(myPort)
            cmbport.Items.Add(myPort(i))
        Next
        cmbport.Text = cmbport.Items.Item(0)
        cmbbaud.Text = cmbbaud.Items.Item(0)
        btnDisconnect.Enabled = False

        Exit Sub

' Each hiba label stops the timer and clears upload_mode, so a failure in any handler ends a
' running upload.
hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
        MsgBox(ErrorToString)
    End Sub

    ''' <summary>
    ''' Opens the port at 8 data bits, no parity and one stop bit; if Open fails, hiba runs and the
    ''' buttons keep their state.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconnect.Click
        On Error GoTo hiba

        SerialPort1.PortName = cmbport.Text
        ' The combo text is converted to the Integer BaudRate, so non-numeric text raises an error
        ' here.
        SerialPort1.BaudRate = cmbbaud.Text
        SerialPort1.Parity = IO.Ports.Parity.None
        SerialPort1.StopBits = IO.Ports.StopBits.One
        SerialPort1.DataBits = 8

        SerialPort1.Open()

        btnconnect.Enabled = False
        btnDisconnect.Enabled = True
        x = 0

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
        MsgBox(ErrorToString)
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click

        On Error GoTo hiba

        SerialPort1.Close()

        btnconnect.Enabled = True
        btnDisconnect.Enabled = False

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
        MsgBox(ErrorToString)
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsend.Click

        On Error GoTo hiba

        ' The CR terminator matches the one send_hexcommand adds to each upload line.
        SerialPort1.Write(txtsend.Text & vbCr)

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
        MsgBox(ErrorToString)
    End Sub

    ''' <summary>
    ''' DataReceived runs on a worker thread, and ReadExisting returns whatever is buffered, so one
    ''' reply can arrive split across chunks or joined with others; only the first character of each
    ''' chunk is tested.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        On Error GoTo hiba

        ReceivedText(SerialPort1.ReadExisting())

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
        MsgBox(ErrorToString)
    End Sub

    Delegate Sub SetTextCallback(ByVal [text] As String)

    Private Sub ReceivedText(ByVal [text] As String)
        On Error GoTo hiba

        ' Invoke calls this method again on the UI thread, where InvokeRequired is False and the
        ' Else branch runs.
        If Me.Rtbreceived.InvokeRequired Then
            Dim callback As New SetTextCallback(AddressOf ReceivedText)
            Me.Invoke(callback, New Object() {text})
        Else

            ' The timer is stopped so no resend fires mid-step, the next line is read at lx and
            ' sent, and the timer restarts with 50 ms as the resend timeout. Example: after the
            ' first line lx is 1, so "Y" sends index 1 and lx becomes 2.
            If Mid(text, 1, 1) = "Y" Then
                Timer_Send.Enabled = False
                hexcommand = ""
                ' ProgressBar1.Maximum is the line count set at load, so a value past it raises an
                ' error and hiba ends upload mode.
                Form_upload.ProgressBar1.Value = Form_upload.ProgressBar1.Value + 1
                Form_upload.ProgressBar1.Refresh()
                ys = ys + 1
                Form_upload.Label_Yy.Text = ys
                ' Once lx is past the last index, read_hexcommand's handler clears upload_mode, so
                ' the send writes nothing.
                read_hexcommand()
                send_hexcommand()
                ts = ts + 1
                Form_upload.Label_Ts.Text = ts
                Timer_Send.Interval = 50
                Timer_Send.Enabled = True
            End If
            ' "Z" reads the line last sent again, as a timer retry does, and resends it without
            ' moving lx.
            If Mid(text, 1, 1) = "Z" Then
                zs = zs + 1
                Form_upload.Label_Zs.Text = zs
                lx = lx - 1
                read_hexcommand()
                send_hexcommand()
                ts = ts + 1
                Form_upload.Label_Ts.Text = ts
            End If

            ' Every chunk is appended and counted, whatever its first character.
            Rtbreceived.Text &= text
            rs = rs + 1
            Form_upload.Label_Rs.Text = rs
        End If
        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
        MsgBox(ErrorToString)
    End Sub

    ''' <summary>
    ''' Writes only in upload mode, so replies and ticks that arrive after a stop send nothing.
    ''' </summary>
    Private Sub send_hexcommand()
        On Error GoTo hiba

        If upload_mode = 1 Then
            SerialPort1.Write(hexcommand & vbCr)

        End If

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
        MsgBox(ErrorToString)
    End Sub

    ''' <summary>
    ''' The port name changes only while the port is closed.
    ''' </summary>
    Private Sub cmbPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbport.SelectedIndexChanged
        On Error GoTo hiba

        If SerialPort1.IsOpen = False Then
            SerialPort1.PortName = cmbport.Text
        Else
            MsgBox("Valid only if port is Closed", MsgBoxStyle.Critical)

        End If

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub

    Private Sub cmbBaud_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbaud.SelectedIndexChanged
        On Error GoTo hiba

        If SerialPort1.IsOpen = False Then
            SerialPort1.BaudRate = cmbbaud.Text
        Else
            MsgBox("Valid only if port is Closed", MsgBoxStyle.Critical)
        End If

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub

    Private Sub refreshport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshport.Click
        On Error GoTo hiba

        myPort = System.IO.Ports.SerialPort.GetPortNames()
        Dim i As Integer
        ' Removing index 0 Count times empties the list before it is refilled.
        For i = 0 To cmbport.Items.Count - 1
            cmbport.Items.RemoveAt(0)
        Next
        For i = 0 To UBound(myPort)
            cmbport.Items.Add(myPort(i))
        Next

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub

    ''' <summary>
    ''' Reads the whole file, shows it, and stores it in Form_upload.ListBox1 split at each LF, so
    ''' its item count becomes the total and the progress maximum. Example: "A" CR LF "B" gives
    ''' items "A" CR LF and "B"; the CR LF stays in each item, and send_hexcommand adds one more CR.
    ''' </summary>
    Private Sub btnload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnload.Click

        Dim rc As DialogResult
        Dim lines As Double

        rc = OpenFileDialog1.ShowDialog()
        lines = 0
        If rc = System.Windows.Forms.DialogResult.OK Then
            Dim sFilePath As String = OpenFileDialog1.FileName

            Try

                Dim SourceText As String = IO.File.ReadAllText(sFilePath)

                TextBox1.Text = OpenFileDialog1.FileName
                Form_upload.Label5.Text = SourceText.Length.ToString
                rtbfile.Text = SourceText

                Dim c As Double

                Form_upload.ListBox1.Items.Clear()
                hexcommand = ""
                ' Mid is 1-based, so c runs from the first to the last character.
                For c = 1 To Len(SourceText)
                    schar = Mid(SourceText, c, 1)

                    hexcommand = hexcommand & schar
                    ' The LF is appended before this test, so each stored line ends with it. Text
                    ' after the last LF is stored after the loop.
                    If schar = vbLf Then
                        Form_upload.ListBox1.Items.Add(hexcommand)
                        hexcommand = ""
                    End If
                    If schar = ":" Then
                        lines = lines + 1
                    End If
                Next c
                If hexcommand <> "" Then Form_upload.ListBox1.Items.Add(hexcommand)

                Form_upload.text_totalnum.Text = Form_upload.ListBox1.Items.Count()
                Form_upload.ProgressBar1.Maximum = Form_upload.ListBox1.Items.Count()
                Form_upload.ProgressBar1.Refresh()

            Catch Ex As Exception

                Me.Text = "Error"
                MsgBox(Ex.Message)

            End Try

        End If
    End Sub

    ''' <summary>
    ''' btnupload_Click_1 also handles this click after this one; it turns the timer on if upload
    ''' mode was entered and shows the upload form on top.
    ''' </summary>
    Private Sub BtnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupload.Click
        On Error GoTo hiba
        ' The timer is started first; if a later step fails, hiba turns it off again.
        Timer_Send.Enabled = True
        upload_mode = 1
        Form_upload.Show()
        ys = 0
        zs = 0
        retrys = 0
        ts = 0
        rs = 0
        lx = 0
        Rtbreceived.Text = ""
        Form_upload.ProgressBar1.Value = 0
        Form_upload.ProgressBar1.Refresh()
        ' With an empty list this raises an error, hiba clears upload_mode, and btnupload_Click_1
        ' then leaves the timer off.
        Form_upload.ListBox1.SelectedIndex = 0
        Form_upload.ListBox1.SelectedIndex = 0
        ' Reads index 0 and leaves lx at 1.
        read_hexcommand()
        ts = ts + 1
        Form_upload.Label_Ts.Text = ts
        send_hexcommand()
        ' Resends read the line again from the list, so clearing hexcommand loses nothing.
        hexcommand = ""

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub


    Sub read_hexcommandx()

    End Sub
    ''' <summary>
    ''' Selects list item lx, advances lx and copies the item's text into hexcommand. Resend paths
    ''' step lx back first. Example: after index 2 is sent lx is 3; a tick sets it to 2, reads index
    ''' 2 again and leaves it at 3.
    ''' </summary>
    Sub read_hexcommand()

        On Error GoTo hiba
        Form_upload.ListBox1.SelectedIndex = lx
        lx = lx + 1
        hexcommand = Form_upload.ListBox1.SelectedItem

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub
    ''' <summary>
    ''' Fires when no "Y" has stopped the timer within its interval and resends the current line;
    ''' the interval is 50 ms once the first "Y" has set it.
    ''' </summary>
    Private Sub Timer_send_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Send.Tick

        On Error GoTo hiba
        ' Only the timer is turned off here; the rest still runs, but send_hexcommand writes
        ' nothing while upload_mode is 0.
        If upload_mode = 0 Then Timer_Send.Enabled = False
        lx = lx - 1
        read_hexcommand()

        retrys = retrys + 1
        Form_upload.Label_retry.Text = retrys
        ts = ts + 1
        Form_upload.Label_Ts.Text = ts
        send_hexcommand()
        hexcommand = ""


        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        hex_calc()
    End Sub


    ''' <summary>
    ''' Appends a two-digit checksum to the hex text in TextBox5: the byte values are summed modulo
    ''' 256 and the two's complement is taken. Example: "1020" sums to 0x30, and 256 - 48 = 208
    ''' gives "1020D0"; "FF01" sums to 256, which wraps to 0, and gives "FF0100".
    ''' </summary>
    Private Sub hex_calc()

        On Error GoTo hiba

        Dim c As String
        Dim calculated_value As Int64
        Dim pos As Integer
        calculated_value = 0
        replace_string = TextBox5.Text

        ' Steps over two-character pairs; with an odd length the last character is left out of the
        ' sum.
        For pos = 1 To Len(replace_string) - 1 Step 2
            c = Mid(replace_string, pos, 2)

            ' The "&H" prefix makes Val read the pair as hexadecimal.
            calculated_value = calculated_value + Val("&H" & c & "&")
            ' Each addend is at most 255, so one subtraction keeps the running sum within 0 to
            ' 255.
            If calculated_value > 255 Then calculated_value = calculated_value - 256
        Next

        calculated_value = (256 - calculated_value)
        ' A sum of 0 would give 256, which is written as 0.
        If (calculated_value = 256) Then calculated_value = 0
        ' Pads values below 16 to two hex digits.
        If calculated_value <= 15 Then replace_string = replace_string & "0"
        replace_string = replace_string & Hex(calculated_value)
        TextBox2.Text = replace_string

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub

    Private Sub ListBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error GoTo hiba

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo hiba

        Form_upload.ListBox1.SelectedIndex = Form_upload.ListBox1.SelectedIndex + 1

        Exit Sub

hiba:
        Timer_Send.Enabled = False
        upload_mode = 0
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo hiba

        Form_upload.ListBox1.SelectedIndex = Form_upload.ListBox1.SelectedIndex - 1

        Exit Sub

hiba:
        upload_mode = 0
        Timer_Send.Enabled = False
    End Sub

    ''' <summary>
    ''' The timer stays enabled; its next tick sees upload_mode 0 and turns itself off.
    ''' </summary>
    Private Sub Button_uplstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_uplstop.Click
        Form_upload.Hide()
        upload_mode = 0
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rtbreceived_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rtbreceived.TextChanged

    End Sub

    Private Sub btnupload_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupload.Click
        x = 0
        ' BtnUpload_Click has run first and left upload mode if it failed.
        If upload_mode = 1 Then Timer_Send.Enabled = True

        Form_upload.Show()
        Form_upload.TopMost = True
    End Sub

End Class
