<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SeriaLoopbackForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SeriaLoopbackForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SP = New System.IO.Ports.SerialPort(Me.components)
        Me.lblBaud0 = New System.Windows.Forms.Label()
        Me.lblBaud1 = New System.Windows.Forms.Label()
        Me.lblBaud2 = New System.Windows.Forms.Label()
        Me.lblBaud3 = New System.Windows.Forms.Label()
        Me.lblBaud4 = New System.Windows.Forms.Label()
        Me.lblBaud5 = New System.Windows.Forms.Label()
        Me.lblBaud6 = New System.Windows.Forms.Label()
        Me.lblErrors0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblErrors1 = New System.Windows.Forms.Label()
        Me.lblErrors2 = New System.Windows.Forms.Label()
        Me.lblErrors3 = New System.Windows.Forms.Label()
        Me.lblErrors4 = New System.Windows.Forms.Label()
        Me.lblErrors5 = New System.Windows.Forms.Label()
        Me.lblErrors6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.sigQual0 = New System.Windows.Forms.Panel()
        Me.sigQual1 = New System.Windows.Forms.Panel()
        Me.sigQual2 = New System.Windows.Forms.Panel()
        Me.sigQual3 = New System.Windows.Forms.Panel()
        Me.sigQual4 = New System.Windows.Forms.Panel()
        Me.sigQual5 = New System.Windows.Forms.Panel()
        Me.sigQual6 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnDonate = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Serial Port"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPort
        '
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(97, 6)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(92, 21)
        Me.cboPort.TabIndex = 1
        '
        'btnStart
        '
        Me.btnStart.Enabled = False
        Me.btnStart.Location = New System.Drawing.Point(195, 6)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(220, 21)
        Me.btnStart.TabIndex = 2
        Me.btnStart.Text = "Start Test"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(300, 183)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(115, 21)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'SP
        '
        '
        'lblBaud0
        '
        Me.lblBaud0.AutoSize = True
        Me.lblBaud0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud0.Location = New System.Drawing.Point(28, 60)
        Me.lblBaud0.Name = "lblBaud0"
        Me.lblBaud0.Size = New System.Drawing.Size(45, 14)
        Me.lblBaud0.TabIndex = 4
        Me.lblBaud0.Text = "BAUD 0"
        Me.lblBaud0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaud1
        '
        Me.lblBaud1.AutoSize = True
        Me.lblBaud1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud1.Location = New System.Drawing.Point(28, 75)
        Me.lblBaud1.Name = "lblBaud1"
        Me.lblBaud1.Size = New System.Drawing.Size(45, 14)
        Me.lblBaud1.TabIndex = 5
        Me.lblBaud1.Text = "BAUD 1"
        Me.lblBaud1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaud2
        '
        Me.lblBaud2.AutoSize = True
        Me.lblBaud2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud2.Location = New System.Drawing.Point(28, 90)
        Me.lblBaud2.Name = "lblBaud2"
        Me.lblBaud2.Size = New System.Drawing.Size(45, 14)
        Me.lblBaud2.TabIndex = 6
        Me.lblBaud2.Text = "BAUD 2"
        Me.lblBaud2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaud3
        '
        Me.lblBaud3.AutoSize = True
        Me.lblBaud3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud3.Location = New System.Drawing.Point(28, 105)
        Me.lblBaud3.Name = "lblBaud3"
        Me.lblBaud3.Size = New System.Drawing.Size(45, 14)
        Me.lblBaud3.TabIndex = 7
        Me.lblBaud3.Text = "BAUD 3"
        Me.lblBaud3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaud4
        '
        Me.lblBaud4.AutoSize = True
        Me.lblBaud4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud4.Location = New System.Drawing.Point(28, 120)
        Me.lblBaud4.Name = "lblBaud4"
        Me.lblBaud4.Size = New System.Drawing.Size(45, 14)
        Me.lblBaud4.TabIndex = 8
        Me.lblBaud4.Text = "BAUD 4"
        Me.lblBaud4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaud5
        '
        Me.lblBaud5.AutoSize = True
        Me.lblBaud5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud5.Location = New System.Drawing.Point(28, 135)
        Me.lblBaud5.Name = "lblBaud5"
        Me.lblBaud5.Size = New System.Drawing.Size(45, 14)
        Me.lblBaud5.TabIndex = 9
        Me.lblBaud5.Text = "BAUD 5"
        Me.lblBaud5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaud6
        '
        Me.lblBaud6.AutoSize = True
        Me.lblBaud6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud6.Location = New System.Drawing.Point(28, 150)
        Me.lblBaud6.Name = "lblBaud6"
        Me.lblBaud6.Size = New System.Drawing.Size(45, 14)
        Me.lblBaud6.TabIndex = 10
        Me.lblBaud6.Text = "BAUD 6"
        Me.lblBaud6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrors0
        '
        Me.lblErrors0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors0.Location = New System.Drawing.Point(3, 3)
        Me.lblErrors0.Name = "lblErrors0"
        Me.lblErrors0.Size = New System.Drawing.Size(105, 14)
        Me.lblErrors0.TabIndex = 18
        Me.lblErrors0.Text = "0 / 0"
        Me.lblErrors0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 14)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(300, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 20)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Errors / Bytes"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrors1
        '
        Me.lblErrors1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors1.Location = New System.Drawing.Point(3, 18)
        Me.lblErrors1.Name = "lblErrors1"
        Me.lblErrors1.Size = New System.Drawing.Size(105, 14)
        Me.lblErrors1.TabIndex = 22
        Me.lblErrors1.Text = "0 / 0"
        Me.lblErrors1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrors2
        '
        Me.lblErrors2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors2.Location = New System.Drawing.Point(3, 33)
        Me.lblErrors2.Name = "lblErrors2"
        Me.lblErrors2.Size = New System.Drawing.Size(105, 14)
        Me.lblErrors2.TabIndex = 23
        Me.lblErrors2.Text = "0 / 0"
        Me.lblErrors2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrors3
        '
        Me.lblErrors3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors3.Location = New System.Drawing.Point(3, 48)
        Me.lblErrors3.Name = "lblErrors3"
        Me.lblErrors3.Size = New System.Drawing.Size(105, 14)
        Me.lblErrors3.TabIndex = 24
        Me.lblErrors3.Text = "0 / 0"
        Me.lblErrors3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrors4
        '
        Me.lblErrors4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors4.Location = New System.Drawing.Point(3, 63)
        Me.lblErrors4.Name = "lblErrors4"
        Me.lblErrors4.Size = New System.Drawing.Size(105, 14)
        Me.lblErrors4.TabIndex = 25
        Me.lblErrors4.Text = "0 / 0"
        Me.lblErrors4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrors5
        '
        Me.lblErrors5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors5.Location = New System.Drawing.Point(3, 78)
        Me.lblErrors5.Name = "lblErrors5"
        Me.lblErrors5.Size = New System.Drawing.Size(105, 14)
        Me.lblErrors5.TabIndex = 26
        Me.lblErrors5.Text = "0 / 0"
        Me.lblErrors5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrors6
        '
        Me.lblErrors6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors6.Location = New System.Drawing.Point(3, 93)
        Me.lblErrors6.Name = "lblErrors6"
        Me.lblErrors6.Size = New System.Drawing.Size(105, 14)
        Me.lblErrors6.TabIndex = 27
        Me.lblErrors6.Text = "0 / 0"
        Me.lblErrors6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(98, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 14)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Signal Quality"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sigQual0
        '
        Me.sigQual0.BackColor = System.Drawing.Color.Lime
        Me.sigQual0.Location = New System.Drawing.Point(0, 3)
        Me.sigQual0.Name = "sigQual0"
        Me.sigQual0.Size = New System.Drawing.Size(200, 12)
        Me.sigQual0.TabIndex = 28
        '
        'sigQual1
        '
        Me.sigQual1.BackColor = System.Drawing.Color.Lime
        Me.sigQual1.Location = New System.Drawing.Point(0, 18)
        Me.sigQual1.Name = "sigQual1"
        Me.sigQual1.Size = New System.Drawing.Size(200, 12)
        Me.sigQual1.TabIndex = 29
        '
        'sigQual2
        '
        Me.sigQual2.BackColor = System.Drawing.Color.Lime
        Me.sigQual2.Location = New System.Drawing.Point(0, 33)
        Me.sigQual2.Name = "sigQual2"
        Me.sigQual2.Size = New System.Drawing.Size(200, 12)
        Me.sigQual2.TabIndex = 30
        '
        'sigQual3
        '
        Me.sigQual3.BackColor = System.Drawing.Color.Lime
        Me.sigQual3.Location = New System.Drawing.Point(0, 48)
        Me.sigQual3.Name = "sigQual3"
        Me.sigQual3.Size = New System.Drawing.Size(200, 12)
        Me.sigQual3.TabIndex = 31
        '
        'sigQual4
        '
        Me.sigQual4.BackColor = System.Drawing.Color.Lime
        Me.sigQual4.Location = New System.Drawing.Point(0, 63)
        Me.sigQual4.Name = "sigQual4"
        Me.sigQual4.Size = New System.Drawing.Size(200, 12)
        Me.sigQual4.TabIndex = 32
        '
        'sigQual5
        '
        Me.sigQual5.BackColor = System.Drawing.Color.Lime
        Me.sigQual5.Location = New System.Drawing.Point(0, 78)
        Me.sigQual5.Name = "sigQual5"
        Me.sigQual5.Size = New System.Drawing.Size(200, 12)
        Me.sigQual5.TabIndex = 33
        '
        'sigQual6
        '
        Me.sigQual6.BackColor = System.Drawing.Color.Lime
        Me.sigQual6.Location = New System.Drawing.Point(0, 93)
        Me.sigQual6.Name = "sigQual6"
        Me.sigQual6.Size = New System.Drawing.Size(200, 12)
        Me.sigQual6.TabIndex = 34
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.sigQual0)
        Me.Panel1.Controls.Add(Me.sigQual1)
        Me.Panel1.Controls.Add(Me.sigQual6)
        Me.Panel1.Controls.Add(Me.sigQual2)
        Me.Panel1.Controls.Add(Me.sigQual5)
        Me.Panel1.Controls.Add(Me.sigQual3)
        Me.Panel1.Controls.Add(Me.sigQual4)
        Me.Panel1.Location = New System.Drawing.Point(96, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(204, 113)
        Me.Panel1.TabIndex = 35
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(25, 55)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(75, 113)
        Me.Panel2.TabIndex = 36
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lblErrors1)
        Me.Panel3.Controls.Add(Me.lblErrors0)
        Me.Panel3.Controls.Add(Me.lblErrors2)
        Me.Panel3.Controls.Add(Me.lblErrors3)
        Me.Panel3.Controls.Add(Me.lblErrors4)
        Me.Panel3.Controls.Add(Me.lblErrors5)
        Me.Panel3.Controls.Add(Me.lblErrors6)
        Me.Panel3.Location = New System.Drawing.Point(300, 55)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(115, 113)
        Me.Panel3.TabIndex = 37
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(244, 183)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(50, 21)
        Me.btnHelp.TabIndex = 38
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnDonate
        '
        Me.btnDonate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDonate.Location = New System.Drawing.Point(188, 183)
        Me.btnDonate.Name = "btnDonate"
        Me.btnDonate.Size = New System.Drawing.Size(50, 21)
        Me.btnDonate.TabIndex = 39
        Me.btnDonate.Text = "&Donate"
        Me.btnDonate.UseVisualStyleBackColor = True
        '
        'SeriaLoopbackForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 216)
        Me.cboBaud.FormattingEnabled = True
        Me.cboBaud.Location = New System.Drawing.Point(28, 183)
        Me.cboBaud.Name = "cboBaud"
        Me.cboBaud.Size = New System.Drawing.Size(92, 21)
        Me.cboBaud.TabIndex = 40
        Me.Controls.Add(Me.btnDonate)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblBaud6)
        Me.Controls.Add(Me.lblBaud5)
        Me.Controls.Add(Me.lblBaud4)
        Me.Controls.Add(Me.lblBaud3)
        Me.Controls.Add(Me.lblBaud2)
        Me.Controls.Add(Me.lblBaud1)
        Me.Controls.Add(Me.lblBaud0)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.cboPort)
        Me.Controls.Add(Me.cboBaud)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SeriaLoopbackForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serial Loopback"
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents SP As System.IO.Ports.SerialPort
    Friend WithEvents lblBaud0 As System.Windows.Forms.Label
    Friend WithEvents lblBaud1 As System.Windows.Forms.Label
    Friend WithEvents lblBaud2 As System.Windows.Forms.Label
    Friend WithEvents lblBaud3 As System.Windows.Forms.Label
    Friend WithEvents lblBaud4 As System.Windows.Forms.Label
    Friend WithEvents lblBaud5 As System.Windows.Forms.Label
    Friend WithEvents lblBaud6 As System.Windows.Forms.Label
    Friend WithEvents lblErrors0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblErrors1 As System.Windows.Forms.Label
    Friend WithEvents lblErrors2 As System.Windows.Forms.Label
    Friend WithEvents lblErrors3 As System.Windows.Forms.Label
    Friend WithEvents lblErrors4 As System.Windows.Forms.Label
    Friend WithEvents lblErrors5 As System.Windows.Forms.Label
    Friend WithEvents lblErrors6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sigQual0 As System.Windows.Forms.Panel
    Friend WithEvents sigQual1 As System.Windows.Forms.Panel
    Friend WithEvents sigQual2 As System.Windows.Forms.Panel
    Friend WithEvents sigQual3 As System.Windows.Forms.Panel
    Friend WithEvents sigQual4 As System.Windows.Forms.Panel
    Friend WithEvents sigQual5 As System.Windows.Forms.Panel
    Friend WithEvents sigQual6 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents btnDonate As System.Windows.Forms.Button
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox

End Class
