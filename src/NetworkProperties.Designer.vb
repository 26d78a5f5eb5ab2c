<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetworkProperties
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
        Me.grpRemote = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSocketPort = New System.Windows.Forms.TextBox()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.grpDirect = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbBaud = New System.Windows.Forms.ComboBox()
        Me.cmbCOM = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpAllDisplays = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDisplayAddress = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpRemote.SuspendLayout()
        Me.grpDirect.SuspendLayout()
        Me.grpAllDisplays.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpRemote
        '
        Me.grpRemote.Controls.Add(Me.Label6)
        Me.grpRemote.Controls.Add(Me.Label5)
        Me.grpRemote.Controls.Add(Me.txtSocketPort)
        Me.grpRemote.Controls.Add(Me.txtIPAddress)
        Me.grpRemote.Location = New System.Drawing.Point(15, 112)
        Me.grpRemote.Name = "grpRemote"
        Me.grpRemote.Size = New System.Drawing.Size(296, 78)
        Me.grpRemote.TabIndex = 9
        Me.grpRemote.TabStop = False
        Me.grpRemote.Text = "Remote"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Socket Port"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "IP Address"
        '
        'txtSocketPort
        '
        Me.txtSocketPort.Location = New System.Drawing.Point(90, 45)
        Me.txtSocketPort.Name = "txtSocketPort"
        Me.txtSocketPort.Size = New System.Drawing.Size(121, 20)
        Me.txtSocketPort.TabIndex = 3
        Me.txtSocketPort.Text = "3001"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(90, 19)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(121, 20)
        Me.txtIPAddress.TabIndex = 2
        '
        'grpDirect
        '
        Me.grpDirect.Controls.Add(Me.Label4)
        Me.grpDirect.Controls.Add(Me.Label3)
        Me.grpDirect.Controls.Add(Me.cmbBaud)
        Me.grpDirect.Controls.Add(Me.cmbCOM)
        Me.grpDirect.Location = New System.Drawing.Point(15, 25)
        Me.grpDirect.Name = "grpDirect"
        Me.grpDirect.Size = New System.Drawing.Size(296, 81)
        Me.grpDirect.TabIndex = 8
        Me.grpDirect.TabStop = False
        Me.grpDirect.Text = "Direct"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Baud Rate"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "COM Port"
        '
        'cmbBaud
        '
        Me.cmbBaud.FormattingEnabled = True
        Me.cmbBaud.Location = New System.Drawing.Point(90, 46)
        Me.cmbBaud.Name = "cmbBaud"
        Me.cmbBaud.Size = New System.Drawing.Size(121, 21)
        Me.cmbBaud.TabIndex = 1
        Me.cmbBaud.Text = "19200"
        '
        'cmbCOM
        '
        Me.cmbCOM.FormattingEnabled = True
        Me.cmbCOM.Location = New System.Drawing.Point(90, 19)
        Me.cmbCOM.Name = "cmbCOM"
        Me.cmbCOM.Size = New System.Drawing.Size(121, 21)
        Me.cmbCOM.TabIndex = 0
        Me.cmbCOM.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Step 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 193)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Step 2"
        '
        'grpAllDisplays
        '
        Me.grpAllDisplays.Controls.Add(Me.Label9)
        Me.grpAllDisplays.Controls.Add(Me.txtDisplayAddress)
        Me.grpAllDisplays.Location = New System.Drawing.Point(15, 209)
        Me.grpAllDisplays.Name = "grpAllDisplays"
        Me.grpAllDisplays.Size = New System.Drawing.Size(296, 60)
        Me.grpAllDisplays.TabIndex = 10
        Me.grpAllDisplays.TabStop = False
        Me.grpAllDisplays.Text = "All Displays"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Display Address"
        '
        'txtDisplayAddress
        '
        Me.txtDisplayAddress.Location = New System.Drawing.Point(111, 26)
        Me.txtDisplayAddress.Name = "txtDisplayAddress"
        Me.txtDisplayAddress.Size = New System.Drawing.Size(100, 20)
        Me.txtDisplayAddress.TabIndex = 6
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(236, 275)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(155, 275)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'NetworkProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 304)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grpAllDisplays)
        Me.Controls.Add(Me.grpRemote)
        Me.Controls.Add(Me.grpDirect)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(323, 338)
        Me.MinimumSize = New System.Drawing.Size(323, 338)
        Me.Name = "NetworkProperties"
        Me.Text = "NetworkProperties"
        Me.grpRemote.ResumeLayout(False)
        Me.grpRemote.PerformLayout()
        Me.grpDirect.ResumeLayout(False)
        Me.grpDirect.PerformLayout()
        Me.grpAllDisplays.ResumeLayout(False)
        Me.grpAllDisplays.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpRemote As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSocketPort As System.Windows.Forms.TextBox
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents grpDirect As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbBaud As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCOM As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpAllDisplays As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
