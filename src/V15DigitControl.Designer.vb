<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V15DigitControl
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
        Me.grpNetwork = New System.Windows.Forms.GroupBox
        Me.btnNetSetup = New System.Windows.Forms.Button
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.radioDirect = New System.Windows.Forms.RadioButton
        Me.radioRemote = New System.Windows.Forms.RadioButton
        Me.btnSendMsg = New System.Windows.Forms.Button
        Me.btnRunMsg = New System.Windows.Forms.Button
        Me.btnBlank = New System.Windows.Forms.Button
        Me.btnDim = New System.Windows.Forms.Button
        Me.btnBright = New System.Windows.Forms.Button
        Me.btnTestPattern = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grpNetwork.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpNetwork
        '
        Me.grpNetwork.Controls.Add(Me.btnNetSetup)
        Me.grpNetwork.Controls.Add(Me.btnDisconnect)
        Me.grpNetwork.Controls.Add(Me.btnConnect)
        Me.grpNetwork.Controls.Add(Me.radioDirect)
        Me.grpNetwork.Controls.Add(Me.radioRemote)
        Me.grpNetwork.Location = New System.Drawing.Point(12, 12)
        Me.grpNetwork.Name = "grpNetwork"
        Me.grpNetwork.Size = New System.Drawing.Size(321, 82)
        Me.grpNetwork.TabIndex = 2
        Me.grpNetwork.TabStop = False
        Me.grpNetwork.Text = "Network"
        '
        'btnNetSetup
        '
        Me.btnNetSetup.Location = New System.Drawing.Point(6, 19)
        Me.btnNetSetup.Name = "btnNetSetup"
        Me.btnNetSetup.Size = New System.Drawing.Size(109, 23)
        Me.btnNetSetup.TabIndex = 0
        Me.btnNetSetup.Text = "Network Setup"
        Me.btnNetSetup.UseVisualStyleBackColor = True
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Enabled = False
        Me.btnDisconnect.Location = New System.Drawing.Point(228, 48)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(84, 23)
        Me.btnDisconnect.TabIndex = 5
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(228, 19)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(84, 23)
        Me.btnConnect.TabIndex = 4
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'radioDirect
        '
        Me.radioDirect.AutoSize = True
        Me.radioDirect.Checked = True
        Me.radioDirect.Location = New System.Drawing.Point(6, 54)
        Me.radioDirect.Name = "radioDirect"
        Me.radioDirect.Size = New System.Drawing.Size(96, 17)
        Me.radioDirect.TabIndex = 1
        Me.radioDirect.TabStop = True
        Me.radioDirect.Text = "Direct Network"
        Me.radioDirect.UseVisualStyleBackColor = True
        '
        'radioRemote
        '
        Me.radioRemote.AutoSize = True
        Me.radioRemote.Location = New System.Drawing.Point(108, 54)
        Me.radioRemote.Name = "radioRemote"
        Me.radioRemote.Size = New System.Drawing.Size(105, 17)
        Me.radioRemote.TabIndex = 2
        Me.radioRemote.TabStop = True
        Me.radioRemote.Text = "Remote Network"
        Me.radioRemote.UseVisualStyleBackColor = True
        '
        'btnSendMsg
        '
        Me.btnSendMsg.Enabled = False
        Me.btnSendMsg.Location = New System.Drawing.Point(8, 19)
        Me.btnSendMsg.Name = "btnSendMsg"
        Me.btnSendMsg.Size = New System.Drawing.Size(94, 23)
        Me.btnSendMsg.TabIndex = 4
        Me.btnSendMsg.Text = "Send Message"
        Me.btnSendMsg.UseVisualStyleBackColor = True
        '
        'btnRunMsg
        '
        Me.btnRunMsg.Enabled = False
        Me.btnRunMsg.Location = New System.Drawing.Point(108, 19)
        Me.btnRunMsg.Name = "btnRunMsg"
        Me.btnRunMsg.Size = New System.Drawing.Size(94, 23)
        Me.btnRunMsg.TabIndex = 5
        Me.btnRunMsg.Text = "Run Message"
        Me.btnRunMsg.UseVisualStyleBackColor = True
        '
        'btnBlank
        '
        Me.btnBlank.Enabled = False
        Me.btnBlank.Location = New System.Drawing.Point(208, 19)
        Me.btnBlank.Name = "btnBlank"
        Me.btnBlank.Size = New System.Drawing.Size(94, 23)
        Me.btnBlank.TabIndex = 6
        Me.btnBlank.Text = "Blank Sign"
        Me.btnBlank.UseVisualStyleBackColor = True
        '
        'btnDim
        '
        Me.btnDim.Enabled = False
        Me.btnDim.Location = New System.Drawing.Point(108, 48)
        Me.btnDim.Name = "btnDim"
        Me.btnDim.Size = New System.Drawing.Size(94, 23)
        Me.btnDim.TabIndex = 7
        Me.btnDim.Text = "Dim"
        Me.btnDim.UseVisualStyleBackColor = True
        '
        'btnBright
        '
        Me.btnBright.Enabled = False
        Me.btnBright.Location = New System.Drawing.Point(208, 48)
        Me.btnBright.Name = "btnBright"
        Me.btnBright.Size = New System.Drawing.Size(94, 23)
        Me.btnBright.TabIndex = 8
        Me.btnBright.Text = "Bright"
        Me.btnBright.UseVisualStyleBackColor = True
        '
        'btnTestPattern
        '
        Me.btnTestPattern.Enabled = False
        Me.btnTestPattern.Location = New System.Drawing.Point(8, 48)
        Me.btnTestPattern.Name = "btnTestPattern"
        Me.btnTestPattern.Size = New System.Drawing.Size(94, 23)
        Me.btnTestPattern.TabIndex = 9
        Me.btnTestPattern.Text = "Run Test Pattern"
        Me.btnTestPattern.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSendMsg)
        Me.GroupBox1.Controls.Add(Me.btnTestPattern)
        Me.GroupBox1.Controls.Add(Me.btnBright)
        Me.GroupBox1.Controls.Add(Me.btnRunMsg)
        Me.GroupBox1.Controls.Add(Me.btnDim)
        Me.GroupBox1.Controls.Add(Me.btnBlank)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(321, 81)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Commands"
        '
        'V15DigitControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 187)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpNetwork)
        Me.Name = "V15DigitControl"
        Me.Text = "V15Digit Control"
        Me.grpNetwork.ResumeLayout(False)
        Me.grpNetwork.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents btnNetSetup As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents radioDirect As System.Windows.Forms.RadioButton
    Friend WithEvents radioRemote As System.Windows.Forms.RadioButton
    Friend WithEvents btnSendMsg As System.Windows.Forms.Button
    Friend WithEvents btnRunMsg As System.Windows.Forms.Button
    Friend WithEvents btnBlank As System.Windows.Forms.Button
    Friend WithEvents btnDim As System.Windows.Forms.Button
    Friend WithEvents btnBright As System.Windows.Forms.Button
    Friend WithEvents btnTestPattern As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
