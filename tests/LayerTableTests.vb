Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job of the layer table, each through the forms as LayerTable opens them.
''' </summary>
Public Class LayerTableTests
    Inherits UITest

    <Fact>
    Public Sub OpenDrawsTheHostsLayersWithTheirPaletteColours()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        ' Rows are 0-based and layers 1-based, so row 254, the last of 255, is expected to show
        ' layer number "255" in its first cell.
        Assert.Equal("255", frmTable.dgLayersTable.Rows(254).Cells(0).Value)
        For intRow As Integer = 0 To 254
            ' Row r is expected in palette entry (r + 1) Mod 16. For example, row 15 is layer 16
            ' and uses entry 0, and row 16 uses entry 1, so the colours repeat every 16 layers.
            Assert.Equal(host.Palette((intRow + 1) Mod 16).ToArgb, CellColor(frmTable, intRow))
        Next
        Assert.Equal("SIG", frmTable.dgLayersTable.Rows(4).Cells(3).Value)
    End Sub

    ''' <summary>
    ''' The buttons and menu items are enabled by how many rows are selected. Replicate needs
    ''' exactly one row, and Swap needs exactly two.
    ''' </summary>
    <Fact>
    Public Sub EditButtonsAndMenuFollowTheSelection()
        Dim frmTable As LayerTable = OpenTable(New TestHost)
        frmTable.btnAll.PerformClick()
        Assert.Equal(255, frmTable.dgLayersTable.SelectedRows.Count)
        Assert.True(frmTable.btnDelete.Enabled AndAlso frmTable.btnColors.Enabled AndAlso frmTable.btnPath.Enabled)
        ' With all 255 rows selected, Delete, Colors and Path are on, but Replicate and Swap are
        ' off because the count is neither one nor two.
        Assert.False(frmTable.btnReplicate.Enabled OrElse frmTable.btnSwap.Enabled)
        Assert.True(frmTable.tsmiMoveDown.Available)
        frmTable.btnInvert.PerformClick()
        Assert.Equal(0, frmTable.dgLayersTable.SelectedRows.Count)
        ' Inverting a full selection leaves no rows, so Delete turns off and Move Down is hidden
        ' as well.
        Assert.False(frmTable.btnDelete.Enabled OrElse frmTable.tsmiMoveDown.Available)
        ' Inverting an empty selection selects all.
        frmTable.btnInvert.PerformClick()
        Assert.Equal(255, frmTable.dgLayersTable.SelectedRows.Count)
        frmTable.btnNone.PerformClick()
        Assert.Equal(0, frmTable.dgLayersTable.SelectedRows.Count)
        Assert.False(frmTable.btnDelete.Enabled)
        ' Selecting a single row turns on Replicate and Delete and leaves Swap off.
        SelectRows(frmTable, 2)
        Assert.True(frmTable.btnReplicate.Enabled AndAlso frmTable.btnDelete.Enabled)
        Assert.False(frmTable.btnSwap.Enabled)
        SelectRows(frmTable, 2, 5)
        Assert.True(frmTable.btnSwap.Enabled)
        Assert.False(frmTable.btnReplicate.Enabled)
        ' With rows 2 and 5 selected, Move Up is expected to be hidden even though Swap is on.
        Assert.False(frmTable.tsmiMoveUp.Available)
    End Sub

    <Fact>
    Public Sub DeleteSendsTheSelectedLayersAndReloads()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        SelectRows(frmTable, 1, 4, 3)
        ' The layers go last to first of the grid's selection.
        Dim strExpected As String = String.Join(ControlChars.Tab, frmTable.dgLayersTable.SelectedRows.Cast(Of DataGridViewRow).Reverse.Select(Function(r) (r.Index + 1).ToString))
        frmTable.btnDelete.PerformClick()
        Assert.Equal(strExpected, host.LastArg(LayerTable.CAM_Request.DeleteLayers))
        ' Rows 1, 4 and 3 are layers 2, 5 and 4. Sorted as strings they give "2", "4", "5",
        ' whatever order the grid reports.
        Assert.Equal({"2", "4", "5"}, strExpected.Split(ControlChars.Tab).OrderBy(Function(s) s))
        Assert.True(host.ReloadedAfter(LayerTable.CAM_Request.DeleteLayers))
    End Sub

    <Fact>
    Public Sub SwapSendsTheTwoLayersAndReloads()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        SelectRows(frmTable, 6, 2)
        ' Unlike Delete, Swap is expected to send the two layers in the grid's own selection
        ' order, not reversed.
        Dim strExpected As String = String.Join(ControlChars.Tab, frmTable.dgLayersTable.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) (r.Index + 1).ToString))
        frmTable.btnSwap.PerformClick()
        Assert.Equal(strExpected, host.LastArg(LayerTable.CAM_Request.Swap2Layers))
        Assert.True(host.ReloadedAfter(LayerTable.CAM_Request.Swap2Layers))
    End Sub

    <Fact>
    Public Sub ReplicateSendsTheSourceAndTheTypedTargets()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        SelectRows(frmTable, 0)
        Dim blnOkAfterDigit As Boolean, blnOkWhenEmpty As Boolean
        ' The handler for the layer-number dialog is given before the click that opens it, and it
        ' runs while that dialog is shown.
        Answer(Of GetLayerNumbers)(Sub(frmNumbers)
                                       TypeKey(frmNumbers.txtLayers, "9"c)
                                       blnOkAfterDigit = frmNumbers.btnOK.Enabled
                                       ' Backspace removes the only digit, so the box is empty and
                                       ' OK is expected to be off.
                                       TypeKey(frmNumbers.txtLayers, ChrW(8))
                                       blnOkWhenEmpty = frmNumbers.btnOK.Enabled
                                       frmNumbers.txtLayers.Text = "3-5,8"
                                       frmNumbers.btnOK.PerformClick()
                                   End Sub)
        frmTable.btnReplicate.PerformClick()
        Assert.True(blnOkAfterDigit)
        Assert.False(blnOkWhenEmpty)
        ' The source layer 1 goes first, then the typed "3-5,8" expanded to 3, 4 and 5. A single
        ' item after a comma keeps its leading space, as in LayerString's "1,2,3, 5", hence " 8".
        Assert.Equal("1" & vbTab & "3" & vbTab & "4" & vbTab & "5" & vbTab & " 8", host.LastArg(LayerTable.CAM_Request.Replicate))
        Assert.True(host.ReloadedAfter(LayerTable.CAM_Request.Replicate))
    End Sub

    <Fact>
    Public Sub PathShowsTheHostsFoldersAndSendsEachOptionsModeCode()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        ' The option names are in mode order, so each option's index is the mode code it should
        ' send.
        Dim strOptions() As String = {"optStripPath", "optRelativeToCurrentDirectory", "optRelativeToJobDirectory", "optFullPath"}
        For intMode As Integer = 0 To 3
            ' The same rows, layers 1 and 5, are selected again on each pass, so every mode is
            ' sent for the same two layers.
            SelectRows(frmTable, 0, 4)
            Dim strOption As String = strOptions(intMode), strShown As String = ""
            Answer(Of PathLayerName)(Sub(frmPath)
                                         strShown = frmPath.txtCurrentDirectory.Text & "|" & frmPath.txtJobDirectory.Text
                                         CType(frmPath.Controls.Find(strOption, True)(0), RadioButton).Checked = True
                                         frmPath.btnOK.PerformClick()
                                     End Sub)
            frmTable.btnPath.PerformClick()
            ' The dialog's two folder boxes are expected to show the host's current and job
            ' folders.
            Assert.Equal("/tmp/current|/tmp/job", strShown)
            Dim strSent() As String = host.LastArg(LayerTable.CAM_Request.Path).Split(ControlChars.Tab)
            ' The first tab field of the Path request is the mode code, and the selected layers
            ' follow it.
            Assert.Equal(intMode.ToString, strSent(0))
            Assert.Equal({"1", "5"}, strSent.Skip(1).OrderBy(Function(s) s))
            Assert.True(host.ReloadedAfter(LayerTable.CAM_Request.Path))
        Next
    End Sub

    <Fact>
    Public Sub DoubleClickOnANamePicksAFileFromTheJobFolder()
        Dim host As New TestHost
        ' A real folder holding a real file is made, so the file dialog has something to pick.
        host.JobFolder = Path.Combine(Path.GetTempPath, "LayersTableJob")
        Directory.CreateDirectory(host.JobFolder)
        File.WriteAllText(Path.Combine(host.JobFolder, "board.gbr"), "")
        Dim frmTable As LayerTable = OpenTable(host)
        ' The double click puts the Name cell in edit mode before the file dialog opens.
        frmTable.dgLayersTable.CurrentCell = frmTable.dgLayersTable.Rows(3).Cells(2)
        frmTable.dgLayersTable.BeginEdit(True)
        AnswerCommonDialog(Sub(frmDialog)
                               ' The text goes into the topmost ComboBox of exactly that type,
                               ' with subclasses left out, which the test takes as the dialog's
                               ' file name box.
                               AllControls(frmDialog).OfType(Of ComboBox).Where(Function(cb) cb.GetType Is GetType(ComboBox)) _
                                   .OrderBy(Function(cb) cb.Top).First.Text = "board.gbr"
                           End Sub)
        ' The double click is raised on column 2 of row 3, the Name cell that is already in edit
        ' mode.
        Raise(frmTable.dgLayersTable, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 3))
        frmTable.dgLayersTable.EndEdit()
        ' The picked name is expected to come back as a full path under the job folder, not as the
        ' bare name.
        Assert.Equal(Path.Combine(host.JobFolder, "board.gbr"), frmTable.dgLayersTable.Rows(3).Cells(2).Value)
    End Sub

    <Fact>
    Public Sub ColorsSetsThePickedColourOnTheTypedLayers()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        SelectRows(frmTable, 1)
        Answer(Of SetLayerColor)(Sub(frmSetColor)
                                     ' Clicking label 9 picks palette entry 9 as the new colour.
                                     Raise(frmSetColor.lbl_9, "OnClick", EventArgs.Empty)
                                     ' The typed text replaces the selected layer 2. "1, 3-5"
                                     ' means layers 1, 3, 4 and 5, which are rows 0, 2, 3 and 4.
                                     frmSetColor.txtApplyNewColorToLayers.Text = "1, 3-5"
                                     frmSetColor.btnOK.PerformClick()
                                 End Sub)
        frmTable.btnColors.PerformClick()
        For Each intRow As Integer In {0, 2, 3, 4}
            Assert.Equal(host.Palette(9).ToArgb, CellColor(frmTable, intRow))
        Next
        ' Row 1 was selected but not typed, so it keeps its own entry 2.
        Assert.Equal(host.Palette(2).ToArgb, CellColor(frmTable, 1))
        ' The redraw cleared the selection, and the buttons follow it.
        Assert.False(frmTable.btnDelete.Enabled)
        ' A reversed range alone adds no layer: OK closes the dialog and no colour changes.
        Answer(Of SetLayerColor)(Sub(frmSetColor)
                                     Raise(frmSetColor.lbl_4, "OnClick", EventArgs.Empty)
                                     frmSetColor.txtApplyNewColorToLayers.Text = "5-3"
                                     frmSetColor.btnOK.PerformClick()
                                 End Sub)
        ' A click on the Color cell (column 7) of row 1 opens the dialog without using the Colors
        ' button.
        Raise(frmTable.dgLayersTable, "OnCellClick", New DataGridViewCellEventArgs(7, 1))
        Assert.Equal(host.Palette(2).ToArgb, CellColor(frmTable, 1))
        ' Row 2 still shows entry 9 from the first change, so nothing from the reversed range
        ' reached it.
        Assert.Equal(host.Palette(9).ToArgb, CellColor(frmTable, 2))
    End Sub

    <Fact>
    Public Sub EditedPaletteIsSentAndDrawn()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        Dim cNew As Color = Color.FromArgb(255, 1, 2, 3)
        Answer(Of SetLayerColor)(Sub(frmSetColor)
                                     Answer(Of EditColorIndexValues)(Sub(frmEdit)
                                                                         AnswerCommonDialog(Sub(frmDialog) frmEdit.clrDialog.Color = cNew)
                                                                         ' Change 7 takes the colour from the colour dialog,
                                                                         ' here 1, 2, 3, and puts it in palette entry 7.
                                                                         frmEdit.btnChange_7.PerformClick()
                                                                         frmEdit.btnOK.PerformClick()
                                                                     End Sub)
                                     frmSetColor.btnEditColorIndexValues.PerformClick()
                                     ' After the palette edit, entry 7 is picked for layer 7, the
                                     ' row whose Color cell opens the dialog.
                                     Raise(frmSetColor.lbl_7, "OnClick", EventArgs.Empty)
                                     frmSetColor.btnOK.PerformClick()
                                 End Sub)
        ' A click on layer 7's Color cell opens the dialog for that layer.
        Raise(frmTable.dgLayersTable, "OnCellClick", New DataGridViewCellEventArgs(7, 6))
        ' The whole palette is sent as 16 lines separated by CRLF.
        Dim strLines() As String = host.LastArg(LayerTable.CAM_Request.SetRGBMap).Split(New String() {vbCrLf}, StringSplitOptions.None)
        Assert.Equal(16, strLines.Length)
        ' Each line is a two-digit index with a colon, then x and the decimal red, green and blue,
        ' all tab separated. Entry 7 gives "07:", "x1", "x2" and "x3".
        Assert.Equal("07:" & vbTab & "x1" & vbTab & "x2" & vbTab & "x3", strLines(7))
        ' Entries that were not edited are sent as well, so the last line still carries the host's
        ' entry 15.
        Assert.Equal("15:" & vbTab & "x240" & vbTab & "x15" & vbTab & "x15", strLines(15))
        Assert.Equal(cNew.ToArgb, CellColor(frmTable, 6))
        ' Layer 8, row 7, was not touched and keeps entry 8.
        Assert.Equal(host.Palette(8).ToArgb, CellColor(frmTable, 7))
        ' A change cancelled in the editor is neither sent nor drawn.
        Answer(Of SetLayerColor)(Sub(frmSetColor)
                                     Answer(Of EditColorIndexValues)(Sub(frmEdit)
                                                                         AnswerCommonDialog(Sub(frmDialog) frmEdit.clrDialog.Color = Color.FromArgb(255, 4, 5, 6))
                                                                         frmEdit.btnChange_8.PerformClick()
                                                                         frmEdit.btnCancel.PerformClick()
                                                                     End Sub)
                                     frmSetColor.btnEditColorIndexValues.PerformClick()
                                     Raise(frmSetColor.lbl_8, "OnClick", EventArgs.Empty)
                                     frmSetColor.btnOK.PerformClick()
                                 End Sub)
        Raise(frmTable.dgLayersTable, "OnCellClick", New DataGridViewCellEventArgs(7, 7))
        ' Across both dialogs, only the confirmed edit sent a palette.
        Assert.Equal(1, host.Ops.FindAll(Function(intOp) intOp = LayerTable.CAM_Request.SetRGBMap).Count)
        ' Row 7 is drawn with the host's entry 8, not the cancelled 4, 5, 6.
        Assert.Equal(host.Palette(8).ToArgb, CellColor(frmTable, 7))
    End Sub

    <Fact>
    Public Sub RestoreDefaultsShowsTheHostsDefaultPaletteEverywhere()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        Dim cEditor As Color, cSetColor As Color
        Answer(Of SetLayerColor)(Sub(frmSetColor)
                                     Answer(Of EditColorIndexValues)(Sub(frmEdit)
                                                                         frmEdit.btnRestoreDefaults.PerformClick()
                                                                         ' Restore Defaults is expected to show the host's
                                                                         ' default palette in the editor right away.
                                                                         cEditor = frmEdit.lblColorIndex_3.BackColor
                                                                         frmEdit.btnCancel.PerformClick()
                                                                     End Sub)
                                     frmSetColor.btnEditColorIndexValues.PerformClick()
                                     ' This colour is read after the editor was cancelled. The
                                     ' test expects the restored defaults to be in force anyway.
                                     cSetColor = frmSetColor.lblColorIndex_3.BackColor
                                     frmSetColor.btnCancel.PerformClick()
                                 End Sub)
        SelectRows(frmTable, 2)
        ' This click opens the dialog whose handler was given above, with layer 3 selected.
        frmTable.btnColors.PerformClick()
        Assert.Equal(host.DefaultPalette(3).ToArgb, cEditor.ToArgb)
        Assert.Equal(host.DefaultPalette(3).ToArgb, cSetColor.ToArgb)
        ' Row 2, layer 3, is drawn with default entry 3.
        Assert.Equal(host.DefaultPalette(3).ToArgb, CellColor(frmTable, 2))
    End Sub

    <Fact>
    Public Sub ContextMenuItemsSendTheirRequestsAndReload()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        SelectRows(frmTable, 2, 3)
        ' Each context menu item is paired with the request it must send.
        Dim dicItems As New Dictionary(Of ToolStripItem, LayerTable.CAM_Request) From {
            {frmTable.tsmiMoveDown, LayerTable.CAM_Request.MoveDown},
            {frmTable.tsmiRenumberBoardLayers, LayerTable.CAM_Request.RenumberBoardLayers},
            {frmTable.tsmiOrderLayersByBLayer, LayerTable.CAM_Request.OrderLayersByBLayer},
            {frmTable.tsmiCombineByBLayer, LayerTable.CAM_Request.CombineByBLayer},
            {frmTable.tsmiCompact, LayerTable.CAM_Request.Compact}}
        For Each kvItem As KeyValuePair(Of ToolStripItem, LayerTable.CAM_Request) In dicItems
            ClickMenuItem(frmTable, kvItem.Key)
            Assert.NotNull(host.LastArg(kvItem.Value))
            ' A reload is expected after every one of the requests.
            Assert.True(host.ReloadedAfter(kvItem.Value))
        Next
        ' Rows 2 and 3 go out as layers 3 and 4.
        Assert.Equal({"3", "4"}, host.LastArg(LayerTable.CAM_Request.MoveDown).Split(ControlChars.Tab).OrderBy(Function(s) s))
        ' Combine takes no layers and is expected to send an empty argument.
        Assert.Equal("", host.LastArg(LayerTable.CAM_Request.CombineByBLayer))
    End Sub

    <Fact>
    Public Sub EditedCellsReachTheHostOnSave()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        With frmTable.dgLayersTable
            .Rows(0).Cells(1).Value = "9"
            .Rows(0).Cells(2).Value = "top.gbr"
            ' Column 8 is Visible and column 10 is Scratch, matching the last three protocol
            ' fields, Visible, Negative and Scratch.
            .Rows(0).Cells(8).Value = False
            .Rows(0).Cells(10).Value = True
            .CurrentCell = .Rows(0).Cells(3)
            .BeginEdit(True)
            CType(.EditingControl, ComboBox).SelectedItem = "PW2"
            ' The Type combo commits its choice at once, before the cell loses focus.
            Assert.Equal("PW2", .Rows(0).Cells(3).Value)
        End With
        frmTable.btnOK.PerformClick()
        Assert.Equal("1" & vbTab & "9" & vbTab & "top.gbr" & vbTab & "PW2" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "1" & _
            vbTab & "False" & vbTab & "False" & vbTab & "True", host.LastArg(LayerTable.CAM_Request.SaveLayerInfoToCAMMaster).Split(New String() {vbCrLf}, StringSplitOptions.None)(1))
    End Sub

    <Fact>
    Public Sub OkSavesAll255LayersAndCloses()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        frmTable.btnOK.PerformClick()
        Dim strLines() As String = host.LastArg(LayerTable.CAM_Request.SaveLayerInfoToCAMMaster).Split(New String() {vbCrLf}, StringSplitOptions.None)
        ' 257 lines are expected: the count "255", the 255 layer lines, then the current layer.
        Assert.Equal(257, strLines.Length)
        Assert.Equal("255", strLines(0))
        Assert.Equal(host.Layers, strLines.Skip(1).Take(255))
        ' The current layer saved back is "1".
        Assert.Equal("1", strLines(256))
        Assert.Equal(DialogResult.OK, frmTable.DialogResult)
        Assert.False(frmTable.Visible)
    End Sub
End Class
