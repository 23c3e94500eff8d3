<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetLayerColor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetLayerColor))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNewColor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCurrentColor = New System.Windows.Forms.Label()
        Me.btnEditColorIndexValues = New System.Windows.Forms.Button()
        Me.lbl_1 = New System.Windows.Forms.Label()
        Me.grpColorIndexValues = New System.Windows.Forms.GroupBox()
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtApplyNewColorToLayers = New System.Windows.Forms.TextBox()
        Me.grpColorIndexValues.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(252, 435)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(171, 435)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 169)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lblNewColor
        '
        Me.lblNewColor.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblNewColor.Location = New System.Drawing.Point(12, 302)
        Me.lblNewColor.Name = "lblNewColor"
        Me.lblNewColor.Size = New System.Drawing.Size(100, 23)
        Me.lblNewColor.TabIndex = 5
        Me.lblNewColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 284)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "New Color"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 234)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Current Color"
        '
        'lblCurrentColor
        '
        Me.lblCurrentColor.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblCurrentColor.Location = New System.Drawing.Point(12, 252)
        Me.lblCurrentColor.Name = "lblCurrentColor"
        Me.lblCurrentColor.Size = New System.Drawing.Size(100, 23)
        Me.lblCurrentColor.TabIndex = 7
        Me.lblCurrentColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEditColorIndexValues
        '
        Me.btnEditColorIndexValues.Location = New System.Drawing.Point(171, 406)
        Me.btnEditColorIndexValues.Name = "btnEditColorIndexValues"
        Me.btnEditColorIndexValues.Size = New System.Drawing.Size(156, 23)
        Me.btnEditColorIndexValues.TabIndex = 9
        Me.btnEditColorIndexValues.Text = "Edit Color Index Values"
        Me.btnEditColorIndexValues.UseVisualStyleBackColor = True
        '
        'lbl_1
        '
        Me.lbl_1.Location = New System.Drawing.Point(12, 29)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(32, 20)
        Me.lbl_1.TabIndex = 0
        Me.lbl_1.Text = "1"
        Me.lbl_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpColorIndexValues
        '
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
        Me.grpColorIndexValues.Location = New System.Drawing.Point(171, 12)
        Me.grpColorIndexValues.Name = "grpColorIndexValues"
        Me.grpColorIndexValues.Size = New System.Drawing.Size(156, 388)
        Me.grpColorIndexValues.TabIndex = 2
        Me.grpColorIndexValues.TabStop = False
        Me.grpColorIndexValues.Text = "Color Index Values"
        '
        'lblColorIndex_15
        '
        Me.lblColorIndex_15.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_15.Location = New System.Drawing.Point(50, 351)
        Me.lblColorIndex_15.Name = "lblColorIndex_15"
        Me.lblColorIndex_15.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_15.TabIndex = 29
        Me.lblColorIndex_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_15
        '
        Me.lbl_15.Location = New System.Drawing.Point(12, 351)
        Me.lbl_15.Name = "lbl_15"
        Me.lbl_15.Size = New System.Drawing.Size(32, 20)
        Me.lbl_15.TabIndex = 28
        Me.lbl_15.Text = "15"
        Me.lbl_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_14
        '
        Me.lblColorIndex_14.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_14.Location = New System.Drawing.Point(50, 328)
        Me.lblColorIndex_14.Name = "lblColorIndex_14"
        Me.lblColorIndex_14.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_14.TabIndex = 27
        Me.lblColorIndex_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_14
        '
        Me.lbl_14.Location = New System.Drawing.Point(12, 328)
        Me.lbl_14.Name = "lbl_14"
        Me.lbl_14.Size = New System.Drawing.Size(32, 20)
        Me.lbl_14.TabIndex = 26
        Me.lbl_14.Text = "14"
        Me.lbl_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_13
        '
        Me.lblColorIndex_13.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_13.Location = New System.Drawing.Point(50, 305)
        Me.lblColorIndex_13.Name = "lblColorIndex_13"
        Me.lblColorIndex_13.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_13.TabIndex = 25
        Me.lblColorIndex_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_13
        '
        Me.lbl_13.Location = New System.Drawing.Point(12, 305)
        Me.lbl_13.Name = "lbl_13"
        Me.lbl_13.Size = New System.Drawing.Size(32, 20)
        Me.lbl_13.TabIndex = 24
        Me.lbl_13.Text = "13"
        Me.lbl_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_12
        '
        Me.lblColorIndex_12.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_12.Location = New System.Drawing.Point(50, 282)
        Me.lblColorIndex_12.Name = "lblColorIndex_12"
        Me.lblColorIndex_12.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_12.TabIndex = 23
        Me.lblColorIndex_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_12
        '
        Me.lbl_12.Location = New System.Drawing.Point(12, 282)
        Me.lbl_12.Name = "lbl_12"
        Me.lbl_12.Size = New System.Drawing.Size(32, 20)
        Me.lbl_12.TabIndex = 22
        Me.lbl_12.Text = "12"
        Me.lbl_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_11
        '
        Me.lblColorIndex_11.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_11.Location = New System.Drawing.Point(50, 259)
        Me.lblColorIndex_11.Name = "lblColorIndex_11"
        Me.lblColorIndex_11.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_11.TabIndex = 21
        Me.lblColorIndex_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_11
        '
        Me.lbl_11.Location = New System.Drawing.Point(12, 259)
        Me.lbl_11.Name = "lbl_11"
        Me.lbl_11.Size = New System.Drawing.Size(32, 20)
        Me.lbl_11.TabIndex = 20
        Me.lbl_11.Text = "11"
        Me.lbl_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_10
        '
        Me.lblColorIndex_10.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_10.Location = New System.Drawing.Point(50, 236)
        Me.lblColorIndex_10.Name = "lblColorIndex_10"
        Me.lblColorIndex_10.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_10.TabIndex = 19
        Me.lblColorIndex_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_10
        '
        Me.lbl_10.Location = New System.Drawing.Point(12, 236)
        Me.lbl_10.Name = "lbl_10"
        Me.lbl_10.Size = New System.Drawing.Size(32, 20)
        Me.lbl_10.TabIndex = 18
        Me.lbl_10.Text = "10"
        Me.lbl_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_9
        '
        Me.lblColorIndex_9.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_9.Location = New System.Drawing.Point(50, 213)
        Me.lblColorIndex_9.Name = "lblColorIndex_9"
        Me.lblColorIndex_9.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_9.TabIndex = 17
        Me.lblColorIndex_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_9
        '
        Me.lbl_9.Location = New System.Drawing.Point(12, 213)
        Me.lbl_9.Name = "lbl_9"
        Me.lbl_9.Size = New System.Drawing.Size(32, 20)
        Me.lbl_9.TabIndex = 16
        Me.lbl_9.Text = "9"
        Me.lbl_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_8
        '
        Me.lblColorIndex_8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_8.Location = New System.Drawing.Point(50, 190)
        Me.lblColorIndex_8.Name = "lblColorIndex_8"
        Me.lblColorIndex_8.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_8.TabIndex = 15
        Me.lblColorIndex_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_8
        '
        Me.lbl_8.Location = New System.Drawing.Point(12, 190)
        Me.lbl_8.Name = "lbl_8"
        Me.lbl_8.Size = New System.Drawing.Size(32, 20)
        Me.lbl_8.TabIndex = 14
        Me.lbl_8.Text = "8"
        Me.lbl_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_7
        '
        Me.lblColorIndex_7.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_7.Location = New System.Drawing.Point(50, 167)
        Me.lblColorIndex_7.Name = "lblColorIndex_7"
        Me.lblColorIndex_7.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_7.TabIndex = 13
        Me.lblColorIndex_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_7
        '
        Me.lbl_7.Location = New System.Drawing.Point(12, 167)
        Me.lbl_7.Name = "lbl_7"
        Me.lbl_7.Size = New System.Drawing.Size(32, 20)
        Me.lbl_7.TabIndex = 12
        Me.lbl_7.Text = "7"
        Me.lbl_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_6
        '
        Me.lblColorIndex_6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_6.Location = New System.Drawing.Point(50, 144)
        Me.lblColorIndex_6.Name = "lblColorIndex_6"
        Me.lblColorIndex_6.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_6.TabIndex = 11
        Me.lblColorIndex_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_6
        '
        Me.lbl_6.Location = New System.Drawing.Point(12, 144)
        Me.lbl_6.Name = "lbl_6"
        Me.lbl_6.Size = New System.Drawing.Size(32, 20)
        Me.lbl_6.TabIndex = 10
        Me.lbl_6.Text = "6"
        Me.lbl_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_5
        '
        Me.lblColorIndex_5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_5.Location = New System.Drawing.Point(50, 121)
        Me.lblColorIndex_5.Name = "lblColorIndex_5"
        Me.lblColorIndex_5.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_5.TabIndex = 9
        Me.lblColorIndex_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_5
        '
        Me.lbl_5.Location = New System.Drawing.Point(12, 121)
        Me.lbl_5.Name = "lbl_5"
        Me.lbl_5.Size = New System.Drawing.Size(32, 20)
        Me.lbl_5.TabIndex = 8
        Me.lbl_5.Text = "5"
        Me.lbl_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_4
        '
        Me.lblColorIndex_4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_4.Location = New System.Drawing.Point(50, 98)
        Me.lblColorIndex_4.Name = "lblColorIndex_4"
        Me.lblColorIndex_4.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_4.TabIndex = 7
        Me.lblColorIndex_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_4
        '
        Me.lbl_4.Location = New System.Drawing.Point(12, 98)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New System.Drawing.Size(32, 20)
        Me.lbl_4.TabIndex = 6
        Me.lbl_4.Text = "4"
        Me.lbl_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_3
        '
        Me.lblColorIndex_3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_3.Location = New System.Drawing.Point(50, 75)
        Me.lblColorIndex_3.Name = "lblColorIndex_3"
        Me.lblColorIndex_3.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_3.TabIndex = 5
        Me.lblColorIndex_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_3
        '
        Me.lbl_3.Location = New System.Drawing.Point(12, 75)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New System.Drawing.Size(32, 20)
        Me.lbl_3.TabIndex = 4
        Me.lbl_3.Text = "3"
        Me.lbl_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_2
        '
        Me.lblColorIndex_2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_2.Location = New System.Drawing.Point(50, 52)
        Me.lblColorIndex_2.Name = "lblColorIndex_2"
        Me.lblColorIndex_2.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_2.TabIndex = 3
        Me.lblColorIndex_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_2
        '
        Me.lbl_2.Location = New System.Drawing.Point(12, 52)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New System.Drawing.Size(32, 20)
        Me.lbl_2.TabIndex = 2
        Me.lbl_2.Text = "2"
        Me.lbl_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorIndex_1
        '
        Me.lblColorIndex_1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblColorIndex_1.Location = New System.Drawing.Point(50, 29)
        Me.lblColorIndex_1.Name = "lblColorIndex_1"
        Me.lblColorIndex_1.Size = New System.Drawing.Size(95, 20)
        Me.lblColorIndex_1.TabIndex = 1
        Me.lblColorIndex_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 348)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Apply New Color To Layer(s):"
        '
        'txtApplyNewColorToLayers
        '
        Me.txtApplyNewColorToLayers.Location = New System.Drawing.Point(12, 364)
        Me.txtApplyNewColorToLayers.Name = "txtApplyNewColorToLayers"
        Me.txtApplyNewColorToLayers.Size = New System.Drawing.Size(149, 20)
        Me.txtApplyNewColorToLayers.TabIndex = 11
        '
        'SetLayerColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 470)
        Me.Controls.Add(Me.txtApplyNewColorToLayers)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnEditColorIndexValues)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCurrentColor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblNewColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpColorIndexValues)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetLayerColor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Layer Color"
        Me.grpColorIndexValues.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNewColor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentColor As System.Windows.Forms.Label
    Friend WithEvents btnEditColorIndexValues As System.Windows.Forms.Button
    Friend WithEvents lbl_1 As System.Windows.Forms.Label
    Friend WithEvents grpColorIndexValues As System.Windows.Forms.GroupBox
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
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtApplyNewColorToLayers As System.Windows.Forms.TextBox
End Class
