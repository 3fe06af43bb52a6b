<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmbbaud = New System.Windows.Forms.ListBox
        Me.cmbport = New System.Windows.Forms.ListBox
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.btnconnect = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnsend = New System.Windows.Forms.Button
        Me.txtsend = New System.Windows.Forms.TextBox
        Me.Rtbreceived = New System.Windows.Forms.RichTextBox
        Me.refreshport = New System.Windows.Forms.Button
        Me.Timer_Send = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnload = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.rtbfile = New System.Windows.Forms.RichTextBox
        Me.btnupload = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Button_uplstop = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmbbaud
        '
        Me.cmbbaud.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbbaud.FormattingEnabled = True
        Me.cmbbaud.ItemHeight = 15
        Me.cmbbaud.Location = New System.Drawing.Point(12, 80)
        Me.cmbbaud.Name = "cmbbaud"
        Me.cmbbaud.Size = New System.Drawing.Size(73, 34)
        Me.cmbbaud.TabIndex = 0
        '
        'cmbport
        '
        Me.cmbport.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbport.FormattingEnabled = True
        Me.cmbport.ItemHeight = 15
        Me.cmbport.Location = New System.Drawing.Point(91, 80)
        Me.cmbport.Name = "cmbport"
        Me.cmbport.Size = New System.Drawing.Size(78, 34)
        Me.cmbport.TabIndex = 1
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnDisconnect.Location = New System.Drawing.Point(333, 80)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(90, 34)
        Me.btnDisconnect.TabIndex = 2
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'btnconnect
        '
        Me.btnconnect.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnconnect.Location = New System.Drawing.Point(246, 80)
        Me.btnconnect.Name = "btnconnect"
        Me.btnconnect.Size = New System.Drawing.Size(81, 34)
        Me.btnconnect.TabIndex = 3
        Me.btnconnect.Text = "Connect"
        Me.btnconnect.UseVisualStyleBackColor = True
        '
        'btnsend
        '
        Me.btnsend.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnsend.Location = New System.Drawing.Point(373, 249)
        Me.btnsend.Name = "btnsend"
        Me.btnsend.Size = New System.Drawing.Size(49, 22)
        Me.btnsend.TabIndex = 4
        Me.btnsend.Text = "Send"
        Me.btnsend.UseVisualStyleBackColor = True
        '
        'txtsend
        '
        Me.txtsend.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtsend.Location = New System.Drawing.Point(56, 250)
        Me.txtsend.Name = "txtsend"
        Me.txtsend.Size = New System.Drawing.Size(311, 23)
        Me.txtsend.TabIndex = 5
        '
        'Rtbreceived
        '
        Me.Rtbreceived.BackColor = System.Drawing.Color.Black
        Me.Rtbreceived.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Rtbreceived.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Rtbreceived.Location = New System.Drawing.Point(56, 276)
        Me.Rtbreceived.Name = "Rtbreceived"
        Me.Rtbreceived.Size = New System.Drawing.Size(366, 64)
        Me.Rtbreceived.TabIndex = 7
        Me.Rtbreceived.Text = ""
        '
        'refreshport
        '
        Me.refreshport.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.refreshport.Location = New System.Drawing.Point(175, 80)
        Me.refreshport.Name = "refreshport"
        Me.refreshport.Size = New System.Drawing.Size(65, 34)
        Me.refreshport.TabIndex = 9
        Me.refreshport.Text = "Refresh"
        Me.refreshport.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnload
        '
        Me.btnload.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnload.Location = New System.Drawing.Point(12, 12)
        Me.btnload.Name = "btnload"
        Me.btnload.Size = New System.Drawing.Size(148, 49)
        Me.btnload.TabIndex = 12
        Me.btnload.Text = "File open"
        Me.btnload.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(166, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(238, 49)
        Me.TextBox1.TabIndex = 13
        '
        'rtbfile
        '
        Me.rtbfile.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rtbfile.Location = New System.Drawing.Point(56, 155)
        Me.rtbfile.Name = "rtbfile"
        Me.rtbfile.Size = New System.Drawing.Size(366, 83)
        Me.rtbfile.TabIndex = 14
        Me.rtbfile.Text = ""
        '
        'btnupload
        '
        Me.btnupload.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnupload.Location = New System.Drawing.Point(12, 120)
        Me.btnupload.Name = "btnupload"
        Me.btnupload.Size = New System.Drawing.Size(267, 29)
        Me.btnupload.TabIndex = 16
        Me.btnupload.Text = "Start Upload"
        Me.btnupload.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(56, 400)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(366, 23)
        Me.TextBox2.TabIndex = 18
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(56, 374)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(366, 23)
        Me.TextBox5.TabIndex = 19
        Me.TextBox5.Text = "A1B2C3D4E5F600010203"
        '
        'Button_uplstop
        '
        Me.Button_uplstop.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_uplstop.Location = New System.Drawing.Point(285, 120)
        Me.Button_uplstop.Name = "Button_uplstop"
        Me.Button_uplstop.Size = New System.Drawing.Size(137, 29)
        Me.Button_uplstop.TabIndex = 20
        Me.Button_uplstop.Text = "Close Upload"
        Me.Button_uplstop.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button3.Location = New System.Drawing.Point(56, 429)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(366, 26)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "CALC"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Baud:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(88, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Port:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 259)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 15)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Tx:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 279)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 15)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Rx:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 374)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 15)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Data:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 356)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 15)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "HEX calculator:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 15)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Data:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 462)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button_uplstop)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.btnupload)
        Me.Controls.Add(Me.rtbfile)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnload)
        Me.Controls.Add(Me.refreshport)
        Me.Controls.Add(Me.Rtbreceived)
        Me.Controls.Add(Me.txtsend)
        Me.Controls.Add(Me.btnsend)
        Me.Controls.Add(Me.btnconnect)
        Me.Controls.Add(Me.btnDisconnect)
        Me.Controls.Add(Me.cmbport)
        Me.Controls.Add(Me.cmbbaud)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IntHexUp 2.0"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbbaud As System.Windows.Forms.ListBox
    Friend WithEvents cmbport As System.Windows.Forms.ListBox
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnconnect As System.Windows.Forms.Button
    Friend WithEvents btnsend As System.Windows.Forms.Button
    Friend WithEvents txtsend As System.Windows.Forms.TextBox
    Friend WithEvents Rtbreceived As System.Windows.Forms.RichTextBox
    Friend WithEvents refreshport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnload As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rtbfile As System.Windows.Forms.RichTextBox
    Friend WithEvents btnupload As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Button_uplstop As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Timer_Send As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort

End Class
