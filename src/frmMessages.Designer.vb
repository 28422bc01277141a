<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessages
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdDone As System.Windows.Forms.Button
    Public WithEvents chkSenDetOffEn As System.Windows.Forms.CheckBox
    Public WithEvents chkSenDetOnEn As System.Windows.Forms.CheckBox
    Public WithEvents _txtDescription_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtDescription_1 As System.Windows.Forms.TextBox
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblCustID As System.Windows.Forms.Label
    Public WithEvents lblModel As System.Windows.Forms.Label
    Public WithEvents lblEnabled As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessages))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbMic = New System.Windows.Forms.RadioButton
        Me.rbSnd = New System.Windows.Forms.RadioButton
        Me.cmdDone = New System.Windows.Forms.Button
        Me.chkSenDetOffEn = New System.Windows.Forms.CheckBox
        Me.chkSenDetOnEn = New System.Windows.Forms.CheckBox
        Me._txtDescription_0 = New System.Windows.Forms.TextBox
        Me._txtDescription_1 = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblCustID = New System.Windows.Forms.Label
        Me.lblModel = New System.Windows.Forms.Label
        Me.lblEnabled = New System.Windows.Forms.Label
        Me.cmdSenDetOffPlay = New System.Windows.Forms.Button
        Me.cmdSenDetOnPlay = New System.Windows.Forms.Button
        Me.cmdSenDetOnRec = New System.Windows.Forms.Button
        Me.cmdSenDetOffRec = New System.Windows.Forms.Button
        Me.cmdRecAll = New System.Windows.Forms.Button
        Me.cmdSndSave = New System.Windows.Forms.Button
        Me.lblAll = New System.Windows.Forms.Label
        Me.flpRecMode = New System.Windows.Forms.FlowLayoutPanel
        Me.lblRecMode = New System.Windows.Forms.Label
        Me.pnlStatus2 = New System.Windows.Forms.Panel
        Me.LabelStatus2 = New System.Windows.Forms.Label
        Me.LabelStatus = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.rtbAudTerm = New System.Windows.Forms.RichTextBox
        Me._txtDescription_6 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.flpRecMode.SuspendLayout()
        Me.pnlStatus2.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbMic
        '
        Me.rbMic.AutoSize = True
        Me.rbMic.Checked = True
        Me.rbMic.Location = New System.Drawing.Point(3, 3)
        Me.rbMic.Name = "rbMic"
        Me.rbMic.Size = New System.Drawing.Size(53, 17)
        Me.rbMic.TabIndex = 33
        Me.rbMic.TabStop = True
        Me.rbMic.Text = "Radio"
        Me.ToolTip1.SetToolTip(Me.rbMic, "Record the selected message through a radio.")
        Me.rbMic.UseVisualStyleBackColor = True
        '
        'rbSnd
        '
        Me.rbSnd.AutoSize = True
        Me.rbSnd.Location = New System.Drawing.Point(62, 3)
        Me.rbSnd.Name = "rbSnd"
        Me.rbSnd.Size = New System.Drawing.Size(61, 17)
        Me.rbSnd.TabIndex = 34
        Me.rbSnd.Text = ".snd file"
        Me.ToolTip1.SetToolTip(Me.rbSnd, "Saves or Records the selected message through the USB port on " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a computer. Programming r" & _
                "equires the message be read from an" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "RQX first. ")
        Me.rbSnd.UseVisualStyleBackColor = True
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(261, 346)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(81, 32)
        Me.cmdDone.TabIndex = 0
        Me.cmdDone.Text = "&OK"
        Me.cmdDone.UseVisualStyleBackColor = False
        '
        'chkSenDetOffEn
        '
        Me.chkSenDetOffEn.AccessibleDescription = "4"
        Me.chkSenDetOffEn.AccessibleName = "chkSenDetOffEn"
        Me.chkSenDetOffEn.AutoSize = True
        Me.chkSenDetOffEn.BackColor = System.Drawing.SystemColors.Control
        Me.chkSenDetOffEn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSenDetOffEn.Enabled = False
        Me.chkSenDetOffEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSenDetOffEn.Location = New System.Drawing.Point(13, 134)
        Me.chkSenDetOffEn.Name = "chkSenDetOffEn"
        Me.chkSenDetOffEn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSenDetOffEn.Size = New System.Drawing.Size(181, 17)
        Me.chkSenDetOffEn.TabIndex = 4
        Me.chkSenDetOffEn.Text = "Switch Input Off (open) Message"
        Me.chkSenDetOffEn.UseVisualStyleBackColor = False
        '
        'chkSenDetOnEn
        '
        Me.chkSenDetOnEn.AccessibleDescription = "3"
        Me.chkSenDetOnEn.AccessibleName = "chkSenDetOnEn"
        Me.chkSenDetOnEn.AutoSize = True
        Me.chkSenDetOnEn.BackColor = System.Drawing.SystemColors.Control
        Me.chkSenDetOnEn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSenDetOnEn.Enabled = False
        Me.chkSenDetOnEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSenDetOnEn.Location = New System.Drawing.Point(13, 106)
        Me.chkSenDetOnEn.Name = "chkSenDetOnEn"
        Me.chkSenDetOnEn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSenDetOnEn.Size = New System.Drawing.Size(188, 17)
        Me.chkSenDetOnEn.TabIndex = 3
        Me.chkSenDetOnEn.Text = "Switch Input On (closed) Message"
        Me.chkSenDetOnEn.UseVisualStyleBackColor = False
        '
        '_txtDescription_0
        '
        Me._txtDescription_0.AcceptsReturn = True
        Me._txtDescription_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDescription_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDescription_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDescription_0.Location = New System.Drawing.Point(351, 96)
        Me._txtDescription_0.MaxLength = 0
        Me._txtDescription_0.Multiline = True
        Me._txtDescription_0.Name = "_txtDescription_0"
        Me._txtDescription_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDescription_0.Size = New System.Drawing.Size(242, 230)
        Me._txtDescription_0.TabIndex = 20
        Me._txtDescription_0.TabStop = False
        Me._txtDescription_0.Text = "When selected, the Voice Alert Message is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "transmitted to identify which unit i" & _
            "s in operation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._txtDescription_0.Visible = False
        '
        '_txtDescription_1
        '
        Me._txtDescription_1.AcceptsReturn = True
        Me._txtDescription_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDescription_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDescription_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDescription_1.Location = New System.Drawing.Point(351, 96)
        Me._txtDescription_1.MaxLength = 0
        Me._txtDescription_1.Multiline = True
        Me._txtDescription_1.Name = "_txtDescription_1"
        Me._txtDescription_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDescription_1.Size = New System.Drawing.Size(242, 230)
        Me._txtDescription_1.TabIndex = 24
        Me._txtDescription_1.TabStop = False
        Me._txtDescription_1.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "When selected, a Greeting Message is played" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "through the units speaker." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._txtDescription_1.Visible = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescription.Location = New System.Drawing.Point(348, 78)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDescription.Size = New System.Drawing.Size(63, 13)
        Me.lblDescription.TabIndex = 21
        Me.lblDescription.Text = "Description:"
        Me.lblDescription.Visible = False
        '
        'lblCustID
        '
        Me.lblCustID.AutoSize = True
        Me.lblCustID.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustID.Location = New System.Drawing.Point(6, 26)
        Me.lblCustID.Name = "lblCustID"
        Me.lblCustID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustID.Size = New System.Drawing.Size(68, 13)
        Me.lblCustID.TabIndex = 19
        Me.lblCustID.Text = "Customer ID:"
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.BackColor = System.Drawing.SystemColors.Control
        Me.lblModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModel.Location = New System.Drawing.Point(6, 7)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModel.Size = New System.Drawing.Size(39, 13)
        Me.lblModel.TabIndex = 18
        Me.lblModel.Text = "Model:"
        '
        'lblEnabled
        '
        Me.lblEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEnabled.AutoSize = True
        Me.lblEnabled.BackColor = System.Drawing.SystemColors.Control
        Me.lblEnabled.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEnabled.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnabled.Location = New System.Drawing.Point(13, 84)
        Me.lblEnabled.Name = "lblEnabled"
        Me.lblEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEnabled.Size = New System.Drawing.Size(46, 13)
        Me.lblEnabled.TabIndex = 12
        Me.lblEnabled.Text = "Enabled"
        '
        'cmdSenDetOffPlay
        '
        Me.cmdSenDetOffPlay.AccessibleDescription = "2"
        Me.cmdSenDetOffPlay.AccessibleName = "Sensor Detect Off"
        Me.cmdSenDetOffPlay.Location = New System.Drawing.Point(277, 132)
        Me.cmdSenDetOffPlay.Name = "cmdSenDetOffPlay"
        Me.cmdSenDetOffPlay.Size = New System.Drawing.Size(67, 20)
        Me.cmdSenDetOffPlay.TabIndex = 84
        Me.cmdSenDetOffPlay.Text = "Play"
        '
        'cmdSenDetOnPlay
        '
        Me.cmdSenDetOnPlay.AccessibleDescription = "1"
        Me.cmdSenDetOnPlay.AccessibleName = "Sensor Detect On"
        Me.cmdSenDetOnPlay.Location = New System.Drawing.Point(277, 104)
        Me.cmdSenDetOnPlay.Name = "cmdSenDetOnPlay"
        Me.cmdSenDetOnPlay.Size = New System.Drawing.Size(67, 20)
        Me.cmdSenDetOnPlay.TabIndex = 83
        Me.cmdSenDetOnPlay.Text = "Play"
        '
        'cmdSenDetOnRec
        '
        Me.cmdSenDetOnRec.AccessibleDescription = "1"
        Me.cmdSenDetOnRec.AccessibleName = "Sensor Detect On"
        Me.cmdSenDetOnRec.Location = New System.Drawing.Point(200, 104)
        Me.cmdSenDetOnRec.Name = "cmdSenDetOnRec"
        Me.cmdSenDetOnRec.Size = New System.Drawing.Size(67, 20)
        Me.cmdSenDetOnRec.TabIndex = 79
        Me.cmdSenDetOnRec.Text = "Record"
        '
        'cmdSenDetOffRec
        '
        Me.cmdSenDetOffRec.AccessibleDescription = "2"
        Me.cmdSenDetOffRec.AccessibleName = "Sensor Detect Off"
        Me.cmdSenDetOffRec.Location = New System.Drawing.Point(200, 132)
        Me.cmdSenDetOffRec.Name = "cmdSenDetOffRec"
        Me.cmdSenDetOffRec.Size = New System.Drawing.Size(67, 20)
        Me.cmdSenDetOffRec.TabIndex = 78
        Me.cmdSenDetOffRec.Text = "Record"
        '
        'cmdRecAll
        '
        Me.cmdRecAll.AccessibleDescription = "0"
        Me.cmdRecAll.AccessibleName = "All"
        Me.cmdRecAll.Location = New System.Drawing.Point(200, 175)
        Me.cmdRecAll.Name = "cmdRecAll"
        Me.cmdRecAll.Size = New System.Drawing.Size(67, 20)
        Me.cmdRecAll.TabIndex = 85
        Me.cmdRecAll.Text = "Record"
        '
        'cmdSndSave
        '
        Me.cmdSndSave.AccessibleDescription = "0"
        Me.cmdSndSave.AccessibleName = "All"
        Me.cmdSndSave.Location = New System.Drawing.Point(200, 203)
        Me.cmdSndSave.Name = "cmdSndSave"
        Me.cmdSndSave.Size = New System.Drawing.Size(144, 20)
        Me.cmdSndSave.TabIndex = 86
        Me.cmdSndSave.Text = "Save .snd file"
        '
        'lblAll
        '
        Me.lblAll.AccessibleName = "All"
        Me.lblAll.AutoSize = True
        Me.lblAll.Location = New System.Drawing.Point(149, 179)
        Me.lblAll.Name = "lblAll"
        Me.lblAll.Size = New System.Drawing.Size(18, 13)
        Me.lblAll.TabIndex = 505
        Me.lblAll.Text = "All"
        '
        'flpRecMode
        '
        Me.flpRecMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpRecMode.Controls.Add(Me.rbMic)
        Me.flpRecMode.Controls.Add(Me.rbSnd)
        Me.flpRecMode.Location = New System.Drawing.Point(9, 53)
        Me.flpRecMode.Name = "flpRecMode"
        Me.flpRecMode.Size = New System.Drawing.Size(237, 26)
        Me.flpRecMode.TabIndex = 86
        '
        'lblRecMode
        '
        Me.lblRecMode.AutoSize = True
        Me.lblRecMode.Location = New System.Drawing.Point(17, 45)
        Me.lblRecMode.Name = "lblRecMode"
        Me.lblRecMode.Size = New System.Drawing.Size(72, 13)
        Me.lblRecMode.TabIndex = 87
        Me.lblRecMode.Text = "Record Mode"
        '
        'pnlStatus2
        '
        Me.pnlStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatus2.Controls.Add(Me.LabelStatus2)
        Me.pnlStatus2.Controls.Add(Me.LabelStatus)
        Me.pnlStatus2.Controls.Add(Me.ProgressBar1)
        Me.pnlStatus2.Location = New System.Drawing.Point(2, 246)
        Me.pnlStatus2.Name = "pnlStatus2"
        Me.pnlStatus2.Size = New System.Drawing.Size(603, 134)
        Me.pnlStatus2.TabIndex = 88
        '
        'LabelStatus2
        '
        Me.LabelStatus2.AutoSize = True
        Me.LabelStatus2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelStatus2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelStatus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelStatus2.Location = New System.Drawing.Point(226, 22)
        Me.LabelStatus2.Name = "LabelStatus2"
        Me.LabelStatus2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStatus2.Size = New System.Drawing.Size(119, 15)
        Me.LabelStatus2.TabIndex = 18
        Me.LabelStatus2.Text = "Programming Radio"
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.BackColor = System.Drawing.SystemColors.Control
        Me.LabelStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelStatus.Location = New System.Drawing.Point(17, 19)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStatus.Size = New System.Drawing.Size(166, 20)
        Me.LabelStatus.TabIndex = 16
        Me.LabelStatus.Text = "Programming Radio"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(18, 67)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(555, 41)
        Me.ProgressBar1.TabIndex = 17
        '
        'rtbAudTerm
        '
        Me.rtbAudTerm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbAudTerm.Location = New System.Drawing.Point(1323, 23)
        Me.rtbAudTerm.Name = "rtbAudTerm"
        Me.rtbAudTerm.Size = New System.Drawing.Size(523, 338)
        Me.rtbAudTerm.TabIndex = 504
        Me.rtbAudTerm.Text = ""
        '
        '_txtDescription_6
        '
        Me._txtDescription_6.AcceptsReturn = True
        Me._txtDescription_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtDescription_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDescription_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDescription_6.Location = New System.Drawing.Point(351, 96)
        Me._txtDescription_6.MaxLength = 0
        Me._txtDescription_6.Multiline = True
        Me._txtDescription_6.Name = "_txtDescription_6"
        Me._txtDescription_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDescription_6.Size = New System.Drawing.Size(242, 230)
        Me._txtDescription_6.TabIndex = 505
        Me._txtDescription_6.TabStop = False
        Me._txtDescription_6.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pr" & _
            "ograms the all the messages into the radio." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._txtDescription_6.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(351, 96)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(242, 230)
        Me.TextBox1.TabIndex = 506
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sa" & _
            "ves all the messages from the radio in the .snd format." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.TextBox1.Visible = False
        '
        'frmMessages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(608, 384)
        Me.Controls.Add(Me.cmdSndSave)
        Me.Controls.Add(Me.rtbAudTerm)
        Me.Controls.Add(Me.cmdSenDetOnPlay)
        Me.Controls.Add(Me.lblRecMode)
        Me.Controls.Add(Me.flpRecMode)
        Me.Controls.Add(Me.cmdSenDetOnRec)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblCustID)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.chkSenDetOffEn)
        Me.Controls.Add(Me.chkSenDetOnEn)
        Me.Controls.Add(Me.lblEnabled)
        Me.Controls.Add(Me.lblAll)
        Me.Controls.Add(Me.cmdRecAll)
        Me.Controls.Add(Me.cmdSenDetOffRec)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me._txtDescription_6)
        Me.Controls.Add(Me.cmdSenDetOffPlay)
        Me.Controls.Add(Me._txtDescription_1)
        Me.Controls.Add(Me.pnlStatus2)
        Me.Controls.Add(Me._txtDescription_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 59)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessages"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Voice Messages"
        Me.flpRecMode.ResumeLayout(False)
        Me.flpRecMode.PerformLayout()
        Me.pnlStatus2.ResumeLayout(False)
        Me.pnlStatus2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSenDetOffPlay As System.Windows.Forms.Button
    Friend WithEvents cmdSenDetOnPlay As System.Windows.Forms.Button
    Friend WithEvents cmdSenDetOnRec As System.Windows.Forms.Button
    Friend WithEvents cmdSenDetOffRec As System.Windows.Forms.Button
    Friend WithEvents rbMic As System.Windows.Forms.RadioButton
    Friend WithEvents rbSnd As System.Windows.Forms.RadioButton
    Friend WithEvents flpRecMode As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblRecMode As System.Windows.Forms.Label
    Friend WithEvents cmdSndSave As System.Windows.Forms.Button
    Friend WithEvents cmdRecAll As System.Windows.Forms.Button
    Friend WithEvents pnlStatus2 As System.Windows.Forms.Panel
    Public WithEvents LabelStatus2 As System.Windows.Forms.Label
    Public WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents rtbAudTerm As System.Windows.Forms.RichTextBox
    Friend WithEvents lblAll As System.Windows.Forms.Label
    Public WithEvents _txtDescription_6 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
