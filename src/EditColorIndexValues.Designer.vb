<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditColorIndexValues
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
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.pnlBottom = New System.Windows.Forms.Panel()
		Me.pnlMain = New System.Windows.Forms.Panel()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.grpColorIndexValues = New System.Windows.Forms.GroupBox()
		Me.btnChange_0 = New System.Windows.Forms.Button()
		Me.lblColorIndex_0 = New System.Windows.Forms.Label()
		Me.lbl_0 = New System.Windows.Forms.Label()
		Me.btnChange_15 = New System.Windows.Forms.Button()
		Me.btnChange_14 = New System.Windows.Forms.Button()
		Me.btnChange_13 = New System.Windows.Forms.Button()
		Me.btnChange_12 = New System.Windows.Forms.Button()
		Me.btnChange_11 = New System.Windows.Forms.Button()
		Me.btnChange_10 = New System.Windows.Forms.Button()
		Me.btnChange_9 = New System.Windows.Forms.Button()
		Me.btnChange_8 = New System.Windows.Forms.Button()
		Me.btnChange_7 = New System.Windows.Forms.Button()
		Me.btnChange_6 = New System.Windows.Forms.Button()
		Me.btnChange_5 = New System.Windows.Forms.Button()
		Me.btnChange_4 = New System.Windows.Forms.Button()
		Me.btnChange_3 = New System.Windows.Forms.Button()
		Me.btnChange_2 = New System.Windows.Forms.Button()
		Me.btnChange_1 = New System.Windows.Forms.Button()
		Me.lblColorIndex_15 = New System.Windows.Forms.Label()
		Me.lbl_15 = New System.Windows.Forms.Label()
		Me.lblColorIndex_14 = New System.Windows.Forms.Label()
		Me.lbl_14 = New System.Windows.Forms.Label()
		Me.lblColorIndex_13 = New System.Windows.Forms.Label()
		Me.lbl_13 = New System.Windows.Forms.Label()
		Me.lblColorIndex_12 = New System.Windows.Forms.Label()
		Me.lbl_12 = New System.Windows.Forms.Label()
		Me.lblColorIndex_11 = New System.Windows.Forms.Label()
		Me.lbl_11 = New System.Windows.Forms.Label()
		Me.lblColorIndex_10 = New System.Windows.Forms.Label()
		Me.lbl_10 = New System.Windows.Forms.Label()
		Me.lblColorIndex_9 = New System.Windows.Forms.Label()
		Me.lbl_9 = New System.Windows.Forms.Label()
		Me.lblColorIndex_8 = New System.Windows.Forms.Label()
		Me.lbl_8 = New System.Windows.Forms.Label()
		Me.lblColorIndex_7 = New System.Windows.Forms.Label()
		Me.lbl_7 = New System.Windows.Forms.Label()
		Me.lblColorIndex_6 = New System.Windows.Forms.Label()
		Me.lbl_6 = New System.Windows.Forms.Label()
		Me.lblColorIndex_5 = New System.Windows.Forms.Label()
		Me.lbl_5 = New System.Windows.Forms.Label()
		Me.lblColorIndex_4 = New System.Windows.Forms.Label()
		Me.lbl_4 = New System.Windows.Forms.Label()
		Me.lblColorIndex_3 = New System.Windows.Forms.Label()
		Me.lbl_3 = New System.Windows.Forms.Label()
		Me.lblColorIndex_2 = New System.Windows.Forms.Label()
		Me.lbl_2 = New System.Windows.Forms.Label()
		Me.lblColorIndex_1 = New System.Windows.Forms.Label()
		Me.lbl_1 = New System.Windows.Forms.Label()
		Me.clrDialog = New System.Windows.Forms.ColorDialog()
		Me.btnRestoreDefaults = New System.Windows.Forms.Button()
		Me.pnlBottom.SuspendLayout()
		Me.pnlMain.SuspendLayout()
		Me.grpColorIndexValues.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.Location = New System.Drawing.Point(179, 22)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 23)
		Me.btnCancel.TabIndex = 0
		Me.btnCancel.Text = "&Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnOK
		'
		Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnOK.Location = New System.Drawing.Point(88, 22)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(75, 23)
		Me.btnOK.TabIndex = 1
		Me.btnOK.Text = "&OK"
		Me.btnOK.UseVisualStyleBackColor = True
		'
		'pnlBottom
		'
		Me.pnlBottom.Controls.Add(Me.btnRestoreDefaults)
		Me.pnlBottom.Controls.Add(Me.btnCancel)
		Me.pnlBottom.Controls.Add(Me.btnOK)
		Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlBottom.Location = New System.Drawing.Point(0, 476)
		Me.pnlBottom.Name = "pnlBottom"
		Me.pnlBottom.Size = New System.Drawing.Size(266, 65)
		Me.pnlBottom.TabIndex = 2
		'
		'pnlMain
		'
		Me.pnlMain.Controls.Add(Me.Label3)
		Me.pnlMain.Controls.Add(Me.grpColorIndexValues)
		Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlMain.Location = New System.Drawing.Point(0, 0)
		Me.pnlMain.Name = "pnlMain"
		Me.pnlMain.Size = New System.Drawing.Size(266, 476)
		Me.pnlMain.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(17, 19)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(233, 26)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Color Index ""0"" is for the background color." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "We recommend that you make this a dark col" & _
	"or."
		'
		'grpColorIndexValues
		'
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_0)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_0)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_0)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_15)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_14)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_13)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_12)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_11)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_10)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_9)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_8)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_7)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_6)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_5)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_4)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_3)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_2)
		Me.grpColorIndexValues.Controls.Add(Me.btnChange_1)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_15)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_15)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_14)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_14)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_13)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_13)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_12)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_12)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_11)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_11)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_10)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_10)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_9)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_9)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_8)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_8)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_7)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_7)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_6)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_6)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_5)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_5)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_4)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_4)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_3)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_3)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_2)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_2)
		Me.grpColorIndexValues.Controls.Add(Me.lblColorIndex_1)
		Me.grpColorIndexValues.Controls.Add(Me.lbl_1)
		Me.grpColorIndexValues.Location = New System.Drawing.Point(12, 66)
		Me.grpColorIndexValues.Name = "grpColorIndexValues"
		Me.grpColorIndexValues.Size = New System.Drawing.Size(241, 404)
		Me.grpColorIndexValues.TabIndex = 3
		Me.grpColorIndexValues.TabStop = False
		Me.grpColorIndexValues.Text = "Color Index Values"
		'
		'btnChange_0
		'
		Me.btnChange_0.Location = New System.Drawing.Point(151, 28)
		Me.btnChange_0.Name = "btnChange_0"
		Me.btnChange_0.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_0.TabIndex = 47
		Me.btnChange_0.Text = "Change..."
		Me.btnChange_0.UseVisualStyleBackColor = True
		'
		'lblColorIndex_0
		'
		Me.lblColorIndex_0.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_0.Location = New System.Drawing.Point(50, 29)
		Me.lblColorIndex_0.Name = "lblColorIndex_0"
		Me.lblColorIndex_0.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_0.TabIndex = 46
		Me.lblColorIndex_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_0
		'
		Me.lbl_0.Location = New System.Drawing.Point(12, 29)
		Me.lbl_0.Name = "lbl_0"
		Me.lbl_0.Size = New System.Drawing.Size(32, 20)
		Me.lbl_0.TabIndex = 45
		Me.lbl_0.Text = "0"
		Me.lbl_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btnChange_15
		'
		Me.btnChange_15.Location = New System.Drawing.Point(151, 373)
		Me.btnChange_15.Name = "btnChange_15"
		Me.btnChange_15.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_15.TabIndex = 44
		Me.btnChange_15.Text = "Change..."
		Me.btnChange_15.UseVisualStyleBackColor = True
		'
		'btnChange_14
		'
		Me.btnChange_14.Location = New System.Drawing.Point(151, 350)
		Me.btnChange_14.Name = "btnChange_14"
		Me.btnChange_14.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_14.TabIndex = 43
		Me.btnChange_14.Text = "Change..."
		Me.btnChange_14.UseVisualStyleBackColor = True
		'
		'btnChange_13
		'
		Me.btnChange_13.Location = New System.Drawing.Point(151, 327)
		Me.btnChange_13.Name = "btnChange_13"
		Me.btnChange_13.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_13.TabIndex = 42
		Me.btnChange_13.Text = "Change..."
		Me.btnChange_13.UseVisualStyleBackColor = True
		'
		'btnChange_12
		'
		Me.btnChange_12.Location = New System.Drawing.Point(151, 304)
		Me.btnChange_12.Name = "btnChange_12"
		Me.btnChange_12.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_12.TabIndex = 41
		Me.btnChange_12.Text = "Change..."
		Me.btnChange_12.UseVisualStyleBackColor = True
		'
		'btnChange_11
		'
		Me.btnChange_11.Location = New System.Drawing.Point(151, 281)
		Me.btnChange_11.Name = "btnChange_11"
		Me.btnChange_11.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_11.TabIndex = 40
		Me.btnChange_11.Text = "Change..."
		Me.btnChange_11.UseVisualStyleBackColor = True
		'
		'btnChange_10
		'
		Me.btnChange_10.Location = New System.Drawing.Point(151, 258)
		Me.btnChange_10.Name = "btnChange_10"
		Me.btnChange_10.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_10.TabIndex = 39
		Me.btnChange_10.Text = "Change..."
		Me.btnChange_10.UseVisualStyleBackColor = True
		'
		'btnChange_9
		'
		Me.btnChange_9.Location = New System.Drawing.Point(151, 235)
		Me.btnChange_9.Name = "btnChange_9"
		Me.btnChange_9.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_9.TabIndex = 38
		Me.btnChange_9.Text = "Change..."
		Me.btnChange_9.UseVisualStyleBackColor = True
		'
		'btnChange_8
		'
		Me.btnChange_8.Location = New System.Drawing.Point(151, 212)
		Me.btnChange_8.Name = "btnChange_8"
		Me.btnChange_8.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_8.TabIndex = 37
		Me.btnChange_8.Text = "Change..."
		Me.btnChange_8.UseVisualStyleBackColor = True
		'
		'btnChange_7
		'
		Me.btnChange_7.Location = New System.Drawing.Point(151, 189)
		Me.btnChange_7.Name = "btnChange_7"
		Me.btnChange_7.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_7.TabIndex = 36
		Me.btnChange_7.Text = "Change..."
		Me.btnChange_7.UseVisualStyleBackColor = True
		'
		'btnChange_6
		'
		Me.btnChange_6.Location = New System.Drawing.Point(151, 166)
		Me.btnChange_6.Name = "btnChange_6"
		Me.btnChange_6.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_6.TabIndex = 35
		Me.btnChange_6.Text = "Change..."
		Me.btnChange_6.UseVisualStyleBackColor = True
		'
		'btnChange_5
		'
		Me.btnChange_5.Location = New System.Drawing.Point(151, 143)
		Me.btnChange_5.Name = "btnChange_5"
		Me.btnChange_5.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_5.TabIndex = 34
		Me.btnChange_5.Text = "Change..."
		Me.btnChange_5.UseVisualStyleBackColor = True
		'
		'btnChange_4
		'
		Me.btnChange_4.Location = New System.Drawing.Point(151, 120)
		Me.btnChange_4.Name = "btnChange_4"
		Me.btnChange_4.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_4.TabIndex = 33
		Me.btnChange_4.Text = "Change..."
		Me.btnChange_4.UseVisualStyleBackColor = True
		'
		'btnChange_3
		'
		Me.btnChange_3.Location = New System.Drawing.Point(151, 97)
		Me.btnChange_3.Name = "btnChange_3"
		Me.btnChange_3.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_3.TabIndex = 32
		Me.btnChange_3.Text = "Change..."
		Me.btnChange_3.UseVisualStyleBackColor = True
		'
		'btnChange_2
		'
		Me.btnChange_2.Location = New System.Drawing.Point(151, 74)
		Me.btnChange_2.Name = "btnChange_2"
		Me.btnChange_2.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_2.TabIndex = 31
		Me.btnChange_2.Text = "Change..."
		Me.btnChange_2.UseVisualStyleBackColor = True
		'
		'btnChange_1
		'
		Me.btnChange_1.Location = New System.Drawing.Point(151, 51)
		Me.btnChange_1.Name = "btnChange_1"
		Me.btnChange_1.Size = New System.Drawing.Size(74, 23)
		Me.btnChange_1.TabIndex = 30
		Me.btnChange_1.Text = "Change..."
		Me.btnChange_1.UseVisualStyleBackColor = True
		'
		'lblColorIndex_15
		'
		Me.lblColorIndex_15.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_15.Location = New System.Drawing.Point(50, 374)
		Me.lblColorIndex_15.Name = "lblColorIndex_15"
		Me.lblColorIndex_15.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_15.TabIndex = 29
		Me.lblColorIndex_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_15
		'
		Me.lbl_15.Location = New System.Drawing.Point(12, 374)
		Me.lbl_15.Name = "lbl_15"
		Me.lbl_15.Size = New System.Drawing.Size(32, 20)
		Me.lbl_15.TabIndex = 28
		Me.lbl_15.Text = "15"
		Me.lbl_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_14
		'
		Me.lblColorIndex_14.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_14.Location = New System.Drawing.Point(50, 351)
		Me.lblColorIndex_14.Name = "lblColorIndex_14"
		Me.lblColorIndex_14.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_14.TabIndex = 27
		Me.lblColorIndex_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_14
		'
		Me.lbl_14.Location = New System.Drawing.Point(12, 351)
		Me.lbl_14.Name = "lbl_14"
		Me.lbl_14.Size = New System.Drawing.Size(32, 20)
		Me.lbl_14.TabIndex = 26
		Me.lbl_14.Text = "14"
		Me.lbl_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_13
		'
		Me.lblColorIndex_13.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_13.Location = New System.Drawing.Point(50, 328)
		Me.lblColorIndex_13.Name = "lblColorIndex_13"
		Me.lblColorIndex_13.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_13.TabIndex = 25
		Me.lblColorIndex_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_13
		'
		Me.lbl_13.Location = New System.Drawing.Point(12, 328)
		Me.lbl_13.Name = "lbl_13"
		Me.lbl_13.Size = New System.Drawing.Size(32, 20)
		Me.lbl_13.TabIndex = 24
		Me.lbl_13.Text = "13"
		Me.lbl_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_12
		'
		Me.lblColorIndex_12.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_12.Location = New System.Drawing.Point(50, 305)
		Me.lblColorIndex_12.Name = "lblColorIndex_12"
		Me.lblColorIndex_12.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_12.TabIndex = 23
		Me.lblColorIndex_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_12
		'
		Me.lbl_12.Location = New System.Drawing.Point(12, 305)
		Me.lbl_12.Name = "lbl_12"
		Me.lbl_12.Size = New System.Drawing.Size(32, 20)
		Me.lbl_12.TabIndex = 22
		Me.lbl_12.Text = "12"
		Me.lbl_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_11
		'
		Me.lblColorIndex_11.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_11.Location = New System.Drawing.Point(50, 282)
		Me.lblColorIndex_11.Name = "lblColorIndex_11"
		Me.lblColorIndex_11.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_11.TabIndex = 21
		Me.lblColorIndex_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_11
		'
		Me.lbl_11.Location = New System.Drawing.Point(12, 282)
		Me.lbl_11.Name = "lbl_11"
		Me.lbl_11.Size = New System.Drawing.Size(32, 20)
		Me.lbl_11.TabIndex = 20
		Me.lbl_11.Text = "11"
		Me.lbl_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_10
		'
		Me.lblColorIndex_10.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_10.Location = New System.Drawing.Point(50, 259)
		Me.lblColorIndex_10.Name = "lblColorIndex_10"
		Me.lblColorIndex_10.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_10.TabIndex = 19
		Me.lblColorIndex_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_10
		'
		Me.lbl_10.Location = New System.Drawing.Point(12, 259)
		Me.lbl_10.Name = "lbl_10"
		Me.lbl_10.Size = New System.Drawing.Size(32, 20)
		Me.lbl_10.TabIndex = 18
		Me.lbl_10.Text = "10"
		Me.lbl_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_9
		'
		Me.lblColorIndex_9.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_9.Location = New System.Drawing.Point(50, 236)
		Me.lblColorIndex_9.Name = "lblColorIndex_9"
		Me.lblColorIndex_9.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_9.TabIndex = 17
		Me.lblColorIndex_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_9
		'
		Me.lbl_9.Location = New System.Drawing.Point(12, 236)
		Me.lbl_9.Name = "lbl_9"
		Me.lbl_9.Size = New System.Drawing.Size(32, 20)
		Me.lbl_9.TabIndex = 16
		Me.lbl_9.Text = "9"
		Me.lbl_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_8
		'
		Me.lblColorIndex_8.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_8.Location = New System.Drawing.Point(50, 213)
		Me.lblColorIndex_8.Name = "lblColorIndex_8"
		Me.lblColorIndex_8.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_8.TabIndex = 15
		Me.lblColorIndex_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_8
		'
		Me.lbl_8.Location = New System.Drawing.Point(12, 213)
		Me.lbl_8.Name = "lbl_8"
		Me.lbl_8.Size = New System.Drawing.Size(32, 20)
		Me.lbl_8.TabIndex = 14
		Me.lbl_8.Text = "8"
		Me.lbl_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_7
		'
		Me.lblColorIndex_7.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_7.Location = New System.Drawing.Point(50, 190)
		Me.lblColorIndex_7.Name = "lblColorIndex_7"
		Me.lblColorIndex_7.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_7.TabIndex = 13
		Me.lblColorIndex_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_7
		'
		Me.lbl_7.Location = New System.Drawing.Point(12, 190)
		Me.lbl_7.Name = "lbl_7"
		Me.lbl_7.Size = New System.Drawing.Size(32, 20)
		Me.lbl_7.TabIndex = 12
		Me.lbl_7.Text = "7"
		Me.lbl_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_6
		'
		Me.lblColorIndex_6.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_6.Location = New System.Drawing.Point(50, 167)
		Me.lblColorIndex_6.Name = "lblColorIndex_6"
		Me.lblColorIndex_6.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_6.TabIndex = 11
		Me.lblColorIndex_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_6
		'
		Me.lbl_6.Location = New System.Drawing.Point(12, 167)
		Me.lbl_6.Name = "lbl_6"
		Me.lbl_6.Size = New System.Drawing.Size(32, 20)
		Me.lbl_6.TabIndex = 10
		Me.lbl_6.Text = "6"
		Me.lbl_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_5
		'
		Me.lblColorIndex_5.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_5.Location = New System.Drawing.Point(50, 144)
		Me.lblColorIndex_5.Name = "lblColorIndex_5"
		Me.lblColorIndex_5.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_5.TabIndex = 9
		Me.lblColorIndex_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_5
		'
		Me.lbl_5.Location = New System.Drawing.Point(12, 144)
		Me.lbl_5.Name = "lbl_5"
		Me.lbl_5.Size = New System.Drawing.Size(32, 20)
		Me.lbl_5.TabIndex = 8
		Me.lbl_5.Text = "5"
		Me.lbl_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_4
		'
		Me.lblColorIndex_4.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_4.Location = New System.Drawing.Point(50, 121)
		Me.lblColorIndex_4.Name = "lblColorIndex_4"
		Me.lblColorIndex_4.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_4.TabIndex = 7
		Me.lblColorIndex_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_4
		'
		Me.lbl_4.Location = New System.Drawing.Point(12, 121)
		Me.lbl_4.Name = "lbl_4"
		Me.lbl_4.Size = New System.Drawing.Size(32, 20)
		Me.lbl_4.TabIndex = 6
		Me.lbl_4.Text = "4"
		Me.lbl_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_3
		'
		Me.lblColorIndex_3.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_3.Location = New System.Drawing.Point(50, 98)
		Me.lblColorIndex_3.Name = "lblColorIndex_3"
		Me.lblColorIndex_3.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_3.TabIndex = 5
		Me.lblColorIndex_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_3
		'
		Me.lbl_3.Location = New System.Drawing.Point(12, 98)
		Me.lbl_3.Name = "lbl_3"
		Me.lbl_3.Size = New System.Drawing.Size(32, 20)
		Me.lbl_3.TabIndex = 4
		Me.lbl_3.Text = "3"
		Me.lbl_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_2
		'
		Me.lblColorIndex_2.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_2.Location = New System.Drawing.Point(50, 75)
		Me.lblColorIndex_2.Name = "lblColorIndex_2"
		Me.lblColorIndex_2.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_2.TabIndex = 3
		Me.lblColorIndex_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_2
		'
		Me.lbl_2.Location = New System.Drawing.Point(12, 75)
		Me.lbl_2.Name = "lbl_2"
		Me.lbl_2.Size = New System.Drawing.Size(32, 20)
		Me.lbl_2.TabIndex = 2
		Me.lbl_2.Text = "2"
		Me.lbl_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblColorIndex_1
		'
		Me.lblColorIndex_1.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblColorIndex_1.Location = New System.Drawing.Point(50, 52)
		Me.lblColorIndex_1.Name = "lblColorIndex_1"
		Me.lblColorIndex_1.Size = New System.Drawing.Size(95, 20)
		Me.lblColorIndex_1.TabIndex = 1
		Me.lblColorIndex_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_1
		'
		Me.lbl_1.Location = New System.Drawing.Point(12, 52)
		Me.lbl_1.Name = "lbl_1"
		Me.lbl_1.Size = New System.Drawing.Size(32, 20)
		Me.lbl_1.TabIndex = 0
		Me.lbl_1.Text = "1"
		Me.lbl_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'clrDialog
		'
		Me.clrDialog.FullOpen = True
		Me.clrDialog.SolidColorOnly = True
		'
		'btnRestoreDefaults
		'
		Me.btnRestoreDefaults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnRestoreDefaults.Location = New System.Drawing.Point(12, 14)
		Me.btnRestoreDefaults.Name = "btnRestoreDefaults"
		Me.btnRestoreDefaults.Size = New System.Drawing.Size(70, 39)
		Me.btnRestoreDefaults.TabIndex = 2
		Me.btnRestoreDefaults.Text = "Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&Defaults"
		Me.btnRestoreDefaults.UseVisualStyleBackColor = True
		'
		'EditColorIndexValues
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(266, 541)
		Me.Controls.Add(Me.pnlMain)
		Me.Controls.Add(Me.pnlBottom)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "EditColorIndexValues"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Edit Color Index Values"
		Me.pnlBottom.ResumeLayout(False)
		Me.pnlMain.ResumeLayout(False)
		Me.pnlMain.PerformLayout()
		Me.grpColorIndexValues.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents pnlBottom As System.Windows.Forms.Panel
	Friend WithEvents pnlMain As System.Windows.Forms.Panel
	Friend WithEvents grpColorIndexValues As System.Windows.Forms.GroupBox
	Friend WithEvents btnChange_0 As System.Windows.Forms.Button
	Friend WithEvents lblColorIndex_0 As System.Windows.Forms.Label
	Friend WithEvents lbl_0 As System.Windows.Forms.Label
	Friend WithEvents btnChange_15 As System.Windows.Forms.Button
	Friend WithEvents btnChange_14 As System.Windows.Forms.Button
	Friend WithEvents btnChange_13 As System.Windows.Forms.Button
	Friend WithEvents btnChange_12 As System.Windows.Forms.Button
	Friend WithEvents btnChange_11 As System.Windows.Forms.Button
	Friend WithEvents btnChange_10 As System.Windows.Forms.Button
	Friend WithEvents btnChange_9 As System.Windows.Forms.Button
	Friend WithEvents btnChange_8 As System.Windows.Forms.Button
	Friend WithEvents btnChange_7 As System.Windows.Forms.Button
	Friend WithEvents btnChange_6 As System.Windows.Forms.Button
	Friend WithEvents btnChange_5 As System.Windows.Forms.Button
	Friend WithEvents btnChange_4 As System.Windows.Forms.Button
	Friend WithEvents btnChange_3 As System.Windows.Forms.Button
	Friend WithEvents btnChange_2 As System.Windows.Forms.Button
	Friend WithEvents btnChange_1 As System.Windows.Forms.Button
	Friend WithEvents lblColorIndex_15 As System.Windows.Forms.Label
	Friend WithEvents lbl_15 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_14 As System.Windows.Forms.Label
	Friend WithEvents lbl_14 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_13 As System.Windows.Forms.Label
	Friend WithEvents lbl_13 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_12 As System.Windows.Forms.Label
	Friend WithEvents lbl_12 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_11 As System.Windows.Forms.Label
	Friend WithEvents lbl_11 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_10 As System.Windows.Forms.Label
	Friend WithEvents lbl_10 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_9 As System.Windows.Forms.Label
	Friend WithEvents lbl_9 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_8 As System.Windows.Forms.Label
	Friend WithEvents lbl_8 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_7 As System.Windows.Forms.Label
	Friend WithEvents lbl_7 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_6 As System.Windows.Forms.Label
	Friend WithEvents lbl_6 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_5 As System.Windows.Forms.Label
	Friend WithEvents lbl_5 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_4 As System.Windows.Forms.Label
	Friend WithEvents lbl_4 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_3 As System.Windows.Forms.Label
	Friend WithEvents lbl_3 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_2 As System.Windows.Forms.Label
	Friend WithEvents lbl_2 As System.Windows.Forms.Label
	Friend WithEvents lblColorIndex_1 As System.Windows.Forms.Label
	Friend WithEvents lbl_1 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents clrDialog As System.Windows.Forms.ColorDialog
	Friend WithEvents btnRestoreDefaults As System.Windows.Forms.Button
End Class
