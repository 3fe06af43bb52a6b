<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_upload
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
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label_Yy = New System.Windows.Forms.Label
        Me.Label_Zs = New System.Windows.Forms.Label
        Me.Label_Ts = New System.Windows.Forms.Label
        Me.Label_Rs = New System.Windows.Forms.Label
        Me.Label_retry = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.text_totalnum = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 12)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(409, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(12, 41)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(409, 169)
        Me.ListBox1.TabIndex = 1
        '
        'Label_Yy
        '
        Me.Label_Yy.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Yy.Location = New System.Drawing.Point(12, 218)
        Me.Label_Yy.Name = "Label_Yy"
        Me.Label_Yy.Size = New System.Drawing.Size(51, 23)
        Me.Label_Yy.TabIndex = 2
        Me.Label_Yy.Text = "0"
        Me.Label_Yy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Zs
        '
        Me.Label_Zs.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Zs.Location = New System.Drawing.Point(70, 218)
        Me.Label_Zs.Name = "Label_Zs"
        Me.Label_Zs.Size = New System.Drawing.Size(51, 23)
        Me.Label_Zs.TabIndex = 3
        Me.Label_Zs.Text = "0"
        Me.Label_Zs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Ts
        '
        Me.Label_Ts.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Ts.Location = New System.Drawing.Point(128, 218)
        Me.Label_Ts.Name = "Label_Ts"
        Me.Label_Ts.Size = New System.Drawing.Size(51, 23)
        Me.Label_Ts.TabIndex = 4
        Me.Label_Ts.Text = "0"
        Me.Label_Ts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Rs
        '
        Me.Label_Rs.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Rs.Location = New System.Drawing.Point(186, 218)
        Me.Label_Rs.Name = "Label_Rs"
        Me.Label_Rs.Size = New System.Drawing.Size(51, 23)
        Me.Label_Rs.TabIndex = 5
        Me.Label_Rs.Text = "0"
        Me.Label_Rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_retry
        '
        Me.Label_retry.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_retry.Location = New System.Drawing.Point(244, 218)
        Me.Label_retry.Name = "Label_retry"
        Me.Label_retry.Size = New System.Drawing.Size(51, 23)
        Me.Label_retry.TabIndex = 6
        Me.Label_retry.Text = "0"
        Me.Label_retry.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(302, 218)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 23)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'text_totalnum
        '
        Me.text_totalnum.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.text_totalnum.Location = New System.Drawing.Point(360, 218)
        Me.text_totalnum.Name = "text_totalnum"
        Me.text_totalnum.ReadOnly = True
        Me.text_totalnum.Size = New System.Drawing.Size(51, 23)
        Me.text_totalnum.TabIndex = 8
        '
        'Form_upload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 253)
        Me.Controls.Add(Me.text_totalnum)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_retry)
        Me.Controls.Add(Me.Label_Rs)
        Me.Controls.Add(Me.Label_Ts)
        Me.Controls.Add(Me.Label_Zs)
        Me.Controls.Add(Me.Label_Yy)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_upload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upload"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label_Yy As System.Windows.Forms.Label
    Friend WithEvents Label_Zs As System.Windows.Forms.Label
    Friend WithEvents Label_Ts As System.Windows.Forms.Label
    Friend WithEvents Label_Rs As System.Windows.Forms.Label
    Friend WithEvents Label_retry As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents text_totalnum As System.Windows.Forms.TextBox

End Class
