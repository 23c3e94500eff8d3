<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PathLayerName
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
        Me.optStripPath = New System.Windows.Forms.RadioButton()
        Me.optRelativeToCurrentDirectory = New System.Windows.Forms.RadioButton()
        Me.optRelativeToJobDirectory = New System.Windows.Forms.RadioButton()
        Me.optFullPath = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtCurrentDirectory = New System.Windows.Forms.TextBox()
        Me.txtJobDirectory = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'optStripPath
        '
        Me.optStripPath.AutoSize = True
        Me.optStripPath.Location = New System.Drawing.Point(12, 12)
        Me.optStripPath.Name = "optStripPath"
        Me.optStripPath.Size = New System.Drawing.Size(156, 17)
        Me.optStripPath.TabIndex = 0
        Me.optStripPath.TabStop = True
        Me.optStripPath.Text = "Strip path (leave only name)"
        Me.optStripPath.UseVisualStyleBackColor = True
        '
        'optRelativeToCurrentDirectory
        '
        Me.optRelativeToCurrentDirectory.AutoSize = True
        Me.optRelativeToCurrentDirectory.Location = New System.Drawing.Point(12, 35)
        Me.optRelativeToCurrentDirectory.Name = "optRelativeToCurrentDirectory"
        Me.optRelativeToCurrentDirectory.Size = New System.Drawing.Size(180, 17)
        Me.optRelativeToCurrentDirectory.TabIndex = 1
        Me.optRelativeToCurrentDirectory.TabStop = True
        Me.optRelativeToCurrentDirectory.Text = "Make relative to current directory"
        Me.optRelativeToCurrentDirectory.UseVisualStyleBackColor = True
        '
        'optRelativeToJobDirectory
        '
        Me.optRelativeToJobDirectory.AutoSize = True
        Me.optRelativeToJobDirectory.Location = New System.Drawing.Point(12, 139)
        Me.optRelativeToJobDirectory.Name = "optRelativeToJobDirectory"
        Me.optRelativeToJobDirectory.Size = New System.Drawing.Size(161, 17)
        Me.optRelativeToJobDirectory.TabIndex = 3
        Me.optRelativeToJobDirectory.TabStop = True
        Me.optRelativeToJobDirectory.Text = "Make realtive to job directory"
        Me.optRelativeToJobDirectory.UseVisualStyleBackColor = True
        '
        'optFullPath
        '
        Me.optFullPath.AutoSize = True
        Me.optFullPath.Location = New System.Drawing.Point(12, 255)
        Me.optFullPath.Name = "optFullPath"
        Me.optFullPath.Size = New System.Drawing.Size(196, 17)
        Me.optFullPath.TabIndex = 4
        Me.optFullPath.TabStop = True
        Me.optFullPath.Text = "Fill in full path (prefix by job directory)"
        Me.optFullPath.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(227, 280)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(146, 280)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtCurrentDirectory
        '
        Me.txtCurrentDirectory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCurrentDirectory.Location = New System.Drawing.Point(45, 58)
        Me.txtCurrentDirectory.Multiline = True
        Me.txtCurrentDirectory.Name = "txtCurrentDirectory"
        Me.txtCurrentDirectory.ReadOnly = True
        Me.txtCurrentDirectory.Size = New System.Drawing.Size(257, 75)
        Me.txtCurrentDirectory.TabIndex = 8
        '
        'txtJobDirectory
        '
        Me.txtJobDirectory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtJobDirectory.Location = New System.Drawing.Point(45, 174)
        Me.txtJobDirectory.Multiline = True
        Me.txtJobDirectory.Name = "txtJobDirectory"
        Me.txtJobDirectory.ReadOnly = True
        Me.txtJobDirectory.Size = New System.Drawing.Size(257, 75)
        Me.txtJobDirectory.TabIndex = 9
        '
        'PathLayerName
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 315)
        Me.Controls.Add(Me.txtJobDirectory)
        Me.Controls.Add(Me.txtCurrentDirectory)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.optFullPath)
        Me.Controls.Add(Me.optRelativeToJobDirectory)
        Me.Controls.Add(Me.optRelativeToCurrentDirectory)
        Me.Controls.Add(Me.optStripPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PathLayerName"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manipulate Layer Name for Selected Layers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optStripPath As System.Windows.Forms.RadioButton
    Friend WithEvents optRelativeToCurrentDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents optRelativeToJobDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents optFullPath As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtCurrentDirectory As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDirectory As System.Windows.Forms.TextBox
End Class
