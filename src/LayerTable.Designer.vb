<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LayerTable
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
    'Do not modify it Using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlSeparator_Bottom = New System.Windows.Forms.Panel()
        Me.pnlTable = New System.Windows.Forms.Panel()
        Me.dgLayersTable = New System.Windows.Forms.DataGridView()
        Me.dcLNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcBLayer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dcTraces = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcPads = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcPoly = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcVis = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dcNeg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dcScr = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ctxMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiRenumberBoardLayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOrderLayersByBLayer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCombineByBLayer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCompact = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpEditSelectedLayers = New System.Windows.Forms.GroupBox()
        Me.btnColors = New System.Windows.Forms.Button()
        Me.btnPath = New System.Windows.Forms.Button()
        Me.btnReplicate = New System.Windows.Forms.Button()
        Me.btnSwap = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.grpSelectLayers = New System.Windows.Forms.GroupBox()
        Me.btnLoaded = New System.Windows.Forms.Button()
        Me.btnInvert = New System.Windows.Forms.Button()
        Me.btnNone = New System.Windows.Forms.Button()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.pnlSeparator_Top = New System.Windows.Forms.Panel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnDrillOptions = New System.Windows.Forms.Button()
        Me.btnGerberOptions = New System.Windows.Forms.Button()
        Me.btnImportLayerFiles = New System.Windows.Forms.Button()
        Me.chkByBoardLayer = New System.Windows.Forms.CheckBox()
        Me.tsmiMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlMain.SuspendLayout
        Me.pnlTable.SuspendLayout
        CType(Me.dgLayersTable,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ctxMenuStrip.SuspendLayout
        Me.pnlBottom.SuspendLayout
        Me.grpEditSelectedLayers.SuspendLayout
        Me.grpSelectLayers.SuspendLayout
        Me.pnlTop.SuspendLayout
        Me.SuspendLayout
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlMain.Controls.Add(Me.pnlSeparator_Bottom)
        Me.pnlMain.Controls.Add(Me.pnlTable)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Controls.Add(Me.pnlSeparator_Top)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlMain.Size = New System.Drawing.Size(723, 546)
        Me.pnlMain.TabIndex = 0
        '
        'pnlSeparator_Bottom
        '
        Me.pnlSeparator_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSeparator_Bottom.Location = New System.Drawing.Point(5, 475)
        Me.pnlSeparator_Bottom.Name = "pnlSeparator_Bottom"
        Me.pnlSeparator_Bottom.Size = New System.Drawing.Size(713, 5)
        Me.pnlSeparator_Bottom.TabIndex = 4
        '
        'pnlTable
        '
        Me.pnlTable.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlTable.Controls.Add(Me.dgLayersTable)
        Me.pnlTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTable.Location = New System.Drawing.Point(5, 46)
        Me.pnlTable.Name = "pnlTable"
        Me.pnlTable.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlTable.Size = New System.Drawing.Size(713, 434)
        Me.pnlTable.TabIndex = 3
        '
        'dgLayersTable
        '
        Me.dgLayersTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLayersTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dcLNumber, Me.dcBLayer, Me.dcName, Me.dcType, Me.dcTraces, Me.dcPads, Me.dcPoly, Me.dcColor, Me.dcVis, Me.dcNeg, Me.dcScr})
        Me.dgLayersTable.ContextMenuStrip = Me.ctxMenuStrip
        Me.dgLayersTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgLayersTable.Location = New System.Drawing.Point(5, 5)
        Me.dgLayersTable.Name = "dgLayersTable"
        Me.dgLayersTable.Size = New System.Drawing.Size(703, 424)
        Me.dgLayersTable.TabIndex = 0
        '
        'dcLNumber
        '
        Me.dcLNumber.HeaderText = "L#"
        Me.dcLNumber.MinimumWidth = 30
        Me.dcLNumber.Name = "dcLNumber"
        Me.dcLNumber.ReadOnly = true
        Me.dcLNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dcLNumber.Width = 30
        '
        'dcBLayer
        '
        Me.dcBLayer.HeaderText = "B Layer"
        Me.dcBLayer.MinimumWidth = 50
        Me.dcBLayer.Name = "dcBLayer"
        Me.dcBLayer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dcBLayer.Width = 50
        '
        'dcName
        '
        Me.dcName.HeaderText = "Name"
        Me.dcName.MinimumWidth = 50
        Me.dcName.Name = "dcName"
        Me.dcName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dcName.Width = 200
        '
        'dcType
        '
        Me.dcType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.dcType.HeaderText = "Type"
        Me.dcType.MinimumWidth = 60
        Me.dcType.Name = "dcType"
        Me.dcType.Width = 60
        '
        'dcTraces
        '
        Me.dcTraces.HeaderText = "Traces"
        Me.dcTraces.MinimumWidth = 50
        Me.dcTraces.Name = "dcTraces"
        Me.dcTraces.ReadOnly = true
        Me.dcTraces.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dcTraces.Width = 50
        '
        'dcPads
        '
        Me.dcPads.HeaderText = "Pads"
        Me.dcPads.MinimumWidth = 50
        Me.dcPads.Name = "dcPads"
        Me.dcPads.ReadOnly = true
        Me.dcPads.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dcPads.Width = 50
        '
        'dcPoly
        '
        Me.dcPoly.HeaderText = "Poly"
        Me.dcPoly.MinimumWidth = 50
        Me.dcPoly.Name = "dcPoly"
        Me.dcPoly.ReadOnly = true
        Me.dcPoly.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dcPoly.Width = 50
        '
        'dcColor
        '
        Me.dcColor.HeaderText = "Color"
        Me.dcColor.MinimumWidth = 60
        Me.dcColor.Name = "dcColor"
        Me.dcColor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dcColor.Width = 60
        '
        'dcVis
        '
        Me.dcVis.HeaderText = "Vis"
        Me.dcVis.MinimumWidth = 30
        Me.dcVis.Name = "dcVis"
        Me.dcVis.Width = 30
        '
        'dcNeg
        '
        Me.dcNeg.HeaderText = "Neg"
        Me.dcNeg.MinimumWidth = 30
        Me.dcNeg.Name = "dcNeg"
        Me.dcNeg.Width = 30
        '
        'dcScr
        '
        Me.dcScr.HeaderText = "Scr"
        Me.dcScr.MinimumWidth = 30
        Me.dcScr.Name = "dcScr"
        Me.dcScr.Width = 30
        '
        'ctxMenuStrip
        '
        Me.ctxMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMoveDown, Me.tsmiMoveUp, Me.ToolStripSeparator1, Me.tsmiRenumberBoardLayers, Me.tsmiOrderLayersByBLayer, Me.tsmiCombineByBLayer, Me.tsmiCompact})
        Me.ctxMenuStrip.Name = "ctxMenuStrip"
        Me.ctxMenuStrip.Size = New System.Drawing.Size(200, 142)
        '
        'tsmiRenumberBoardLayers
        '
        Me.tsmiRenumberBoardLayers.Name = "tsmiRenumberBoardLayers"
        Me.tsmiRenumberBoardLayers.Size = New System.Drawing.Size(199, 22)
        Me.tsmiRenumberBoardLayers.Text = "&Renumber Board Layers"
        '
        'tsmiOrderLayersByBLayer
        '
        Me.tsmiOrderLayersByBLayer.Name = "tsmiOrderLayersByBLayer"
        Me.tsmiOrderLayersByBLayer.Size = New System.Drawing.Size(199, 22)
        Me.tsmiOrderLayersByBLayer.Text = "&Order Layers by B Layer"
        '
        'tsmiCombineByBLayer
        '
        Me.tsmiCombineByBLayer.Name = "tsmiCombineByBLayer"
        Me.tsmiCombineByBLayer.Size = New System.Drawing.Size(199, 22)
        Me.tsmiCombineByBLayer.Text = "Combine by B &Layer"
        '
        'tsmiCompact
        '
        Me.tsmiCompact.Name = "tsmiCompact"
        Me.tsmiCompact.Size = New System.Drawing.Size(199, 22)
        Me.tsmiCompact.Text = "&Compact"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.Control
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.grpEditSelectedLayers)
        Me.pnlBottom.Controls.Add(Me.grpSelectLayers)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(5, 480)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(713, 61)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(646, 25)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = true
        '
        'grpEditSelectedLayers
        '
        Me.grpEditSelectedLayers.Controls.Add(Me.btnColors)
        Me.grpEditSelectedLayers.Controls.Add(Me.btnPath)
        Me.grpEditSelectedLayers.Controls.Add(Me.btnReplicate)
        Me.grpEditSelectedLayers.Controls.Add(Me.btnSwap)
        Me.grpEditSelectedLayers.Controls.Add(Me.btnDelete)
        Me.grpEditSelectedLayers.Location = New System.Drawing.Point(257, 6)
        Me.grpEditSelectedLayers.Name = "grpEditSelectedLayers"
        Me.grpEditSelectedLayers.Size = New System.Drawing.Size(333, 50)
        Me.grpEditSelectedLayers.TabIndex = 1
        Me.grpEditSelectedLayers.TabStop = false
        Me.grpEditSelectedLayers.Text = "Edit Selected Layers"
        '
        'btnColors
        '
        Me.btnColors.Location = New System.Drawing.Point(262, 19)
        Me.btnColors.Name = "btnColors"
        Me.btnColors.Size = New System.Drawing.Size(64, 23)
        Me.btnColors.TabIndex = 4
        Me.btnColors.Text = "&Colors..."
        Me.btnColors.UseVisualStyleBackColor = true
        '
        'btnPath
        '
        Me.btnPath.Location = New System.Drawing.Point(203, 19)
        Me.btnPath.Name = "btnPath"
        Me.btnPath.Size = New System.Drawing.Size(53, 23)
        Me.btnPath.TabIndex = 3
        Me.btnPath.Text = "&Path..."
        Me.btnPath.UseVisualStyleBackColor = true
        '
        'btnReplicate
        '
        Me.btnReplicate.Location = New System.Drawing.Point(124, 20)
        Me.btnReplicate.Name = "btnReplicate"
        Me.btnReplicate.Size = New System.Drawing.Size(73, 23)
        Me.btnReplicate.TabIndex = 2
        Me.btnReplicate.Text = "&Replicate..."
        Me.btnReplicate.UseVisualStyleBackColor = true
        '
        'btnSwap
        '
        Me.btnSwap.Location = New System.Drawing.Point(65, 19)
        Me.btnSwap.Name = "btnSwap"
        Me.btnSwap.Size = New System.Drawing.Size(53, 23)
        Me.btnSwap.TabIndex = 1
        Me.btnSwap.Text = "S&wap"
        Me.btnSwap.UseVisualStyleBackColor = true
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(6, 19)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(53, 23)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = true
        '
        'grpSelectLayers
        '
        Me.grpSelectLayers.Controls.Add(Me.btnLoaded)
        Me.grpSelectLayers.Controls.Add(Me.btnInvert)
        Me.grpSelectLayers.Controls.Add(Me.btnNone)
        Me.grpSelectLayers.Controls.Add(Me.btnAll)
        Me.grpSelectLayers.Location = New System.Drawing.Point(8, 6)
        Me.grpSelectLayers.Name = "grpSelectLayers"
        Me.grpSelectLayers.Size = New System.Drawing.Size(243, 50)
        Me.grpSelectLayers.TabIndex = 0
        Me.grpSelectLayers.TabStop = false
        Me.grpSelectLayers.Text = "Select Layers"
        '
        'btnLoaded
        '
        Me.btnLoaded.Location = New System.Drawing.Point(183, 19)
        Me.btnLoaded.Name = "btnLoaded"
        Me.btnLoaded.Size = New System.Drawing.Size(53, 23)
        Me.btnLoaded.TabIndex = 3
        Me.btnLoaded.Text = "&Loaded"
        Me.btnLoaded.UseVisualStyleBackColor = true
        '
        'btnInvert
        '
        Me.btnInvert.Location = New System.Drawing.Point(124, 19)
        Me.btnInvert.Name = "btnInvert"
        Me.btnInvert.Size = New System.Drawing.Size(53, 23)
        Me.btnInvert.TabIndex = 2
        Me.btnInvert.Text = "&Invert"
        Me.btnInvert.UseVisualStyleBackColor = true
        '
        'btnNone
        '
        Me.btnNone.Location = New System.Drawing.Point(65, 19)
        Me.btnNone.Name = "btnNone"
        Me.btnNone.Size = New System.Drawing.Size(53, 23)
        Me.btnNone.TabIndex = 1
        Me.btnNone.Text = "&None"
        Me.btnNone.UseVisualStyleBackColor = true
        '
        'btnAll
        '
        Me.btnAll.Location = New System.Drawing.Point(6, 20)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(53, 23)
        Me.btnAll.TabIndex = 0
        Me.btnAll.Text = "&All"
        Me.btnAll.UseVisualStyleBackColor = true
        '
        'pnlSeparator_Top
        '
        Me.pnlSeparator_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSeparator_Top.Location = New System.Drawing.Point(5, 41)
        Me.pnlSeparator_Top.Name = "pnlSeparator_Top"
        Me.pnlSeparator_Top.Size = New System.Drawing.Size(713, 5)
        Me.pnlSeparator_Top.TabIndex = 1
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.btnDrillOptions)
        Me.pnlTop.Controls.Add(Me.btnGerberOptions)
        Me.pnlTop.Controls.Add(Me.btnImportLayerFiles)
        Me.pnlTop.Controls.Add(Me.chkByBoardLayer)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(5, 5)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlTop.Size = New System.Drawing.Size(713, 36)
        Me.pnlTop.TabIndex = 0
        '
        'btnDrillOptions
        '
        Me.btnDrillOptions.Location = New System.Drawing.Point(389, 8)
        Me.btnDrillOptions.Name = "btnDrillOptions"
        Me.btnDrillOptions.Size = New System.Drawing.Size(94, 23)
        Me.btnDrillOptions.TabIndex = 3
        Me.btnDrillOptions.Text = "Drill &Options"
        Me.btnDrillOptions.UseVisualStyleBackColor = true
        '
        'btnGerberOptions
        '
        Me.btnGerberOptions.Location = New System.Drawing.Point(289, 8)
        Me.btnGerberOptions.Name = "btnGerberOptions"
        Me.btnGerberOptions.Size = New System.Drawing.Size(94, 23)
        Me.btnGerberOptions.TabIndex = 2
        Me.btnGerberOptions.Text = "&Gerber Options"
        Me.btnGerberOptions.UseVisualStyleBackColor = true
        '
        'btnImportLayerFiles
        '
        Me.btnImportLayerFiles.Location = New System.Drawing.Point(145, 8)
        Me.btnImportLayerFiles.Name = "btnImportLayerFiles"
        Me.btnImportLayerFiles.Size = New System.Drawing.Size(138, 23)
        Me.btnImportLayerFiles.TabIndex = 1
        Me.btnImportLayerFiles.Text = "Import Layer &Files"
        Me.btnImportLayerFiles.UseVisualStyleBackColor = true
        '
        'chkByBoardLayer
        '
        Me.chkByBoardLayer.AutoSize = true
        Me.chkByBoardLayer.Location = New System.Drawing.Point(8, 12)
        Me.chkByBoardLayer.Name = "chkByBoardLayer"
        Me.chkByBoardLayer.Size = New System.Drawing.Size(98, 17)
        Me.chkByBoardLayer.TabIndex = 0
        Me.chkByBoardLayer.Text = "By Board Layer"
        Me.chkByBoardLayer.UseVisualStyleBackColor = true
        '
        'tsmiMoveDown
        '
        Me.tsmiMoveDown.Name = "tsmiMoveDown"
        Me.tsmiMoveDown.Size = New System.Drawing.Size(199, 22)
        Me.tsmiMoveDown.Text = "Move &Down"
        '
        'tsmiMoveUp
        '
        Me.tsmiMoveUp.Name = "tsmiMoveUp"
        Me.tsmiMoveUp.Size = New System.Drawing.Size(199, 22)
        Me.tsmiMoveUp.Text = "Move &Up"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(196, 6)
        '
        'LayerTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 546)
        Me.Controls.Add(Me.pnlMain)
        Me.MinimizeBox = false
        Me.Name = "LayerTable"
        Me.ShowIcon = false
        Me.Text = "Layers Table"
        Me.pnlMain.ResumeLayout(false)
        Me.pnlTable.ResumeLayout(false)
        CType(Me.dgLayersTable,System.ComponentModel.ISupportInitialize).EndInit
        Me.ctxMenuStrip.ResumeLayout(false)
        Me.pnlBottom.ResumeLayout(false)
        Me.grpEditSelectedLayers.ResumeLayout(false)
        Me.grpSelectLayers.ResumeLayout(false)
        Me.pnlTop.ResumeLayout(false)
        Me.pnlTop.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlSeparator_Bottom As System.Windows.Forms.Panel
    Friend WithEvents pnlTable As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlSeparator_Top As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnDrillOptions As System.Windows.Forms.Button
    Friend WithEvents btnGerberOptions As System.Windows.Forms.Button
    Friend WithEvents btnImportLayerFiles As System.Windows.Forms.Button
    Friend WithEvents chkByBoardLayer As System.Windows.Forms.CheckBox
    Friend WithEvents dgLayersTable As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpEditSelectedLayers As System.Windows.Forms.GroupBox
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents btnReplicate As System.Windows.Forms.Button
    Friend WithEvents btnSwap As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents grpSelectLayers As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoaded As System.Windows.Forms.Button
    Friend WithEvents btnInvert As System.Windows.Forms.Button
    Friend WithEvents btnNone As System.Windows.Forms.Button
    Friend WithEvents btnAll As System.Windows.Forms.Button
    Friend WithEvents dcLNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcBLayer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dcTraces As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcPads As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcPoly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcVis As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dcNeg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dcScr As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnColors As System.Windows.Forms.Button
    Friend WithEvents ctxMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiCompact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRenumberBoardLayers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOrderLayersByBLayer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCombineByBLayer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

End Class
