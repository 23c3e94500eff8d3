' Shows and edits a grid of up to 255 layers whose data lives in a host reached only through the
' request delegate given to the constructor. That delegate takes an operation code plus a tab- and
' line-separated argument string and returns a text reply. Load fills the Type column's choices,
' reads the color map and then the layer list, and draws the rows; the order matters because
' parsing checks each type against the column's choices and drawing looks up each color index in
' the map. Button and context-menu handlers turn the selected rows into 1-based, tab-separated
' layer numbers and send one request, and on an "OK" reply they reload through
' UpdateTableFromCAMMaster, which redraws, re-reads the selection and resets which controls are
' enabled. The selection list, the layer list and the color map are fields shared by all handlers,
' and OK writes every row back to the host before closing.
Imports System
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class LayerTable
    'Main Form--Layer Table:  This forms the body of the Layers Table.
    Public Delegate Function CAMRequestDelegate(intOp As Integer, strArg As String) As String
    ''' <summary>
    ''' The numeric value, cast to Integer, is the first argument the request delegate receives, so
    ''' the numbers rather than the names pick the operation and must stay in step with what the
    ''' host expects.
    ''' </summary>
    Public Enum CAM_Request
        GetLayerInfoFromCAMMaster = 0       'The colon data shows the corresponding operation in cam_request method from callbacks.cc.
        ''' <summary>
        ''' Sent only from OK, with every grid row serialized by SaveLayerInfoToCAMMaster; its reply
        ''' is not read.
        ''' </summary>
        SaveLayerInfoToCAMMaster = 1
        SetCurrentLayer = 2
        GetRGBMap = 3
        ''' <summary>
        ''' The reply is parsed line by line by GetRGBMap into one color per color index.
        ''' </summary>
        SetRGBMap = 4
        ''' <summary>
        ''' The argument is the whole map as built by GetColorIndexString; it is sent only when the
        ''' color dialog reports a changed map.
        ''' </summary>
        RestoreDefaultColorIndexValues = 5
        ''' <summary>
        ''' The argument lists the selected layer numbers in the reverse of the selection list's
        ''' order.
        ''' </summary>
        DeleteLayers = 6
        ''' <summary>
        ''' The argument is exactly two layer numbers separated by a tab.
        ''' </summary>
        Swap2Layers = 7
        Compact = 8
        RenumberBoardLayers = 9
        OrderLayersByBLayer = 10
        CombineByBLayer = 11
        ''' <summary>
        ''' The argument is the source layer number followed by the target layer numbers, all
        ''' tab-separated.
        ''' </summary>
        Replicate = 12
        Transfer = 13
        ''' <summary>
        ''' The argument starts with an option digit from 0 to 3, followed by the selected layer
        ''' numbers.
        ''' </summary>
        Path = 14
        MoveDown = 15
        MoveUp = 16
        ''' <summary>
        ''' The first two lines of the reply carry the current folder and the job directory, which
        ''' AssignFolderNames parses.
        ''' </summary>
        GetFolderInfo = 17
    End Enum

    ''' <summary>
    ''' Layer rows as last read from the host or from the grid; DrawTableContents builds the grid
    ''' from it, and UpdateLayerColors edits it before redrawing.
    ''' </summary>
    Private cLayerInfo As New Collection(Of LayerInfo)
    ''' <summary>
    ''' Color map in which the position equals the color index. DrawTableContents reads
    ''' cIndexColors(ColorIndex) for every row, so the map must be filled before any drawing, and a
    ''' color index at or past its Count raises ArgumentOutOfRangeException.
    ''' </summary>
    Private cIndexColors As New Collection(Of Color)
    ''' <summary>
    ''' Selected grid rows as 0-based row indexes, which handlers turn into layer numbers by adding
    ''' 1. Most readers replace it with a new collection, so a reference handed to another form is
    ''' not updated afterwards.
    ''' </summary>
    Private cintSelectedLayerNumbers As New Collection(Of Integer)
    ''' <summary>
    ''' Color index chosen in the color dialog and applied by UpdateLayerColors; it stays -1 until
    ''' the dialog first returns OK.
    ''' </summary>
    Private intSelectedColorIndex As Integer = -1
    ''' <summary>
    ''' Sent as the last line of the save payload. The locals of the same name in the Replicate case
    ''' and in GetLayerInfoFromCAMMaster shadow this field, so neither of them changes it.
    ''' </summary>
    Private intCurrentLayerNumber As Integer = 1
    ''' <summary>
    ''' AssignFolderNames fills this and the next field from the host's reply; both stay empty until
    ''' that first succeeds, and an empty job directory leaves the file dialog at its default start
    ''' folder.
    ''' </summary>
    Private strCurrentFolderDirectoryName As String = ""
    Private strCurrentJobDirectoryName As String = ""
    Private IsTrue As Integer = 1, IsFalse As Integer = 1
    ''' <summary>
    ''' Shared scratch text for the error boxes in the parsing code; each error overwrites both
    ''' strings before showing them.
    ''' </summary>
    Private strMessage As String = "", strCaption As String = ""
    ''' <summary>
    ''' Set once in the constructor. Every exchange with the host goes through this delegate, and
    ''' most callers treat a trimmed reply of "OK" as success.
    ''' </summary>
    Private CAMRequest As CAMRequestDelegate
    Private IsFirstTime As Boolean
    ''' <summary>
    ''' Called once from Load. Calling it again would attach each handler a second time, so every
    ''' click would run its case twice.
    ''' </summary>
    Private Sub AddEventHandlers()
        ' All buttons share btnButton_Click, which picks its case by the control's Name, so a
        ' renamed button no longer reaches its case.
        AddHandler btnAll.Click, AddressOf btnButton_Click
        AddHandler btnDelete.Click, AddressOf btnButton_Click
        AddHandler btnDrillOptions.Click, AddressOf btnButton_Click
        AddHandler btnGerberOptions.Click, AddressOf btnButton_Click
        AddHandler btnImportLayerFiles.Click, AddressOf btnButton_Click
        AddHandler btnInvert.Click, AddressOf btnButton_Click
        AddHandler btnLoaded.Click, AddressOf btnButton_Click
        AddHandler btnNone.Click, AddressOf btnButton_Click
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnPath.Click, AddressOf btnButton_Click
        AddHandler btnColors.Click, AddressOf btnButton_Click
        AddHandler btnReplicate.Click, AddressOf btnButton_Click
        AddHandler btnSwap.Click, AddressOf btnButton_Click
        ' The grid's plain Click event refreshes the selection list; a selection changed without a
        ' mouse click on the grid is not picked up until the next read.
        AddHandler dgLayersTable.Click, AddressOf dgLayerInfo_RowClick
        ' Opens the color dialog when a cell in the color index column is clicked.
        AddHandler dgLayersTable.CellClick, AddressOf dgLayerInfo_CellClick
        AddHandler dgLayersTable.CellDoubleClick, AddressOf dgLayerInfo_CellDoubleClick
        AddHandler dgLayersTable.EditingControlShowing, AddressOf dgLayerInfo_EditingControlShowing
        ' Context menu items are also dispatched by Name, in ctxMenu_Click.
        AddHandler ctxMenuStrip.ItemClicked, AddressOf ctxMenu_Click
    End Sub
    ''' <summary>
    ''' The sender is cast to Button, so only Buttons may be wired to this handler; any other
    ''' control type raises InvalidCastException.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As Object, ByVal ea As EventArgs)
        'Click events are handled for each button.
        Dim btnButton As Button = CType(sender, Button)
        Dim strCursorString As String
        Dim iCursor As Integer

        ' Cases match control names exactly; a name with no case falls through and does nothing.
        Select Case btnButton.Name
            Case "btnAll"
                ' Selects the same 255 rows that Invert walks, whole rows, as a row click does.
                cintSelectedLayerNumbers.Clear()
                ' Row indexes 0 to 254 stand for layers 1 to 255. Rows(iCursor) raises
                ' ArgumentOutOfRangeException if the grid holds fewer than 255 rows, as after a
                ' load that stopped early on bad data.
                For iCursor = 0 To 254
                    cintSelectedLayerNumbers.Add(iCursor)
                    dgLayersTable.Rows(iCursor).Selected = True
                Next
                ' Setting Selected from code raises no grid Click, so the enable states are
                ' recomputed here directly.
                DetermineButtonEnableStatus()
                DetermineContextMenuEnableStatus()
            Case "btnDelete"
                ' The list is read fresh from the grid in SelectedRows order, so the payload
                ' matches what is highlighted now.
                cintSelectedLayerNumbers = GetSelectedRowIntegers()
                strCursorString = ""
                ' Walks the list from its end and adds 1 to each row index. Example: the list [4,
                ' 2] first gives "3" and then "3<Tab>5".
                For iCursor = (cintSelectedLayerNumbers.Count - 1) To 0 Step -1
                    If strCursorString = "" Then
                        strCursorString = (cintSelectedLayerNumbers(iCursor) + 1).ToString
                    Else
                        strCursorString = strCursorString & ControlChars.Tab & _
                            (cintSelectedLayerNumbers(iCursor) + 1).ToString
                    End If
                Next
                ' Trim drops surrounding whitespace and line breaks from the reply, and any reply
                ' other than "OK" leaves the table unchanged. Exceptions from the delegate are not
                ' caught in this case.
                Dim strReply As String = CAMRequest(CAM_Request.DeleteLayers, strCursorString).Trim
                If strReply = "OK" Then
                    UpdateTableFromCAMMaster()
                End If
            Case "btnDrillOptions"
                'Not implemented at first upload.
            Case "btnGerberOptions"
                'Not implemented at first upload.
            Case "btnImportLayerFiles"
                'Not implemented at first upload.
            Case "btnInvert"
                ' With nothing selected, Invert acts as Select All; PerformClick runs the btnAll
                ' case through this same handler.
                If cintSelectedLayerNumbers.Count = 0 Then
                    btnAll.PerformClick()
                Else
                    ' Collects every row index from 0 to 254 that is not in the current list.
                    ' Example: a list of {0, 1} gives the 253 indexes 2 to 254.
                    Dim cintSelectedLayers As New Collection(Of Integer)
                    Dim intLayerCounter1 As Integer
                    Dim intLayerCounter2 As Integer
                    For intLayerCounter1 = 0 To 254
                        If Not (cintSelectedLayerNumbers.Contains(intLayerCounter1)) Then
                            cintSelectedLayers.Add(intLayerCounter1)
                        End If
                    Next
                    ' The field keeps the same collection object, which is cleared and refilled.
                    ' ClearSelection first removes the old highlight so that only the complement
                    ' ends up selected.
                    cintSelectedLayerNumbers.Clear()
                    dgLayersTable.ClearSelection()
                    For intLayerCounter1 = 0 To cintSelectedLayers.Count - 1
                        intLayerCounter2 = cintSelectedLayers(intLayerCounter1)
                        cintSelectedLayerNumbers.Add(intLayerCounter2)
                    Next
                    ' Highlights exactly the rows now in the list, so grid and list agree when the
                    ' enable states are recomputed below.
                    For intLayerCounter1 = 0 To 254
                        If cintSelectedLayerNumbers.Contains(intLayerCounter1) Then
                            dgLayersTable.Rows(intLayerCounter1).Selected = True
                        End If
                    Next
                    DetermineButtonEnableStatus()
                    DetermineContextMenuEnableStatus()
                End If
            Case "btnLoaded"
                'Not implemented at first deployment.
            Case "btnNone"
                ' Empties both the grid selection and the list, so later reads of either agree.
                dgLayersTable.ClearSelection()
                If cintSelectedLayerNumbers.Count <> 0 Then
                    cintSelectedLayerNumbers.Clear()
                End If
                DetermineButtonEnableStatus()
            Case "btnOK"
                ' The grid is sent to the host before closing. A failed save shows its message
                ' inside SaveLayerInfoToCAMMaster and returns, and the form still closes with OK.
                SaveLayerInfoToCAMMaster()
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            Case "btnPath"
                Dim frmPathLayerName As New PathLayerName
                ' Asks the host for the current and job directories each time, so the dialog shows
                ' fresh values.
                AssignFolderNames()
                frmPathLayerName.CurrentDirectory = strCurrentFolderDirectoryName
                frmPathLayerName.JobDirectory = strCurrentJobDirectoryName
                Dim dlgResult As DialogResult = frmPathLayerName.ShowDialog()
                If dlgResult = DialogResult.OK Then
                    ' Built from the selection list as last stored, not re-read from the grid.
                    Dim strLayers As String = GetSelectedLayerString()
                    ' Each option becomes a digit prefix: StripPath 0, RelativeToCurrentDirectory
                    ' 1, RelativeToJobDirectory 2, FullPath 3. Example: StripPath with rows 0 and
                    ' 2 selected sends "0<Tab>1<Tab>3". The reply is not checked, and the table is
                    ' reloaded either way.
                    Select Case frmPathLayerName.SelectedOption
                        Case "StripPath"
                            CAMRequest(CAM_Request.Path, "0" & ControlChars.Tab & strLayers)
                            UpdateTableFromCAMMaster()
                        Case "RelativeToCurrentDirectory"
                            CAMRequest(CAM_Request.Path, "1" & ControlChars.Tab & strLayers)
                            UpdateTableFromCAMMaster()
                        Case "RelativeToJobDirectory"
                            CAMRequest(CAM_Request.Path, "2" & ControlChars.Tab & strLayers)
                            UpdateTableFromCAMMaster()
                        Case "FullPath"
                            CAMRequest(CAM_Request.Path, "3" & ControlChars.Tab & strLayers)
                            UpdateTableFromCAMMaster()
                        ' An option name not handled here sends nothing and leaves the table as it
                        ' is.
                        Case Else
                            MessageBox.Show("Additional cases need to be handled in frmPathLayerName", _
                                "Alert to Programmer!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Select
                End If
            Case "btnColors"
                ' With a row selected, the dialog starts from the color index of the first row in
                ' SelectedRows; with none, -1 makes it start from color index 1.
                If dgLayersTable.SelectedRows.Count <> 0 Then
                    DisplaySetLayerColorDialog(dgLayersTable.SelectedRows(0).Index)
                Else
                    DisplaySetLayerColorDialog(-1)
                End If
            Case "btnReplicate"
                ' The button is enabled only when exactly one row is selected, so item 0 exists;
                ' this local shadows the field of the same name.
                Dim intCurrentLayerNumber As Integer = cintSelectedLayerNumbers(0) + 1
                Dim strToLayerNumbers As String = ""
                Dim frmGetLayerNumbers As New GetLayerNumbers
                frmGetLayerNumbers.Text = "Replicate Layer"
                frmGetLayerNumbers.lblLayers.Text = "Replicate Layer #" & intCurrentLayerNumber.ToString & _
                    " to Layer(s):"
                Dim dlgResult As DialogResult = frmGetLayerNumbers.ShowDialog()
                If dlgResult = Windows.Forms.DialogResult.OK Then
                    strToLayerNumbers = frmGetLayerNumbers.LayerString
                    ' The dialog's comma-separated list becomes tab-separated. Example: row 1
                    ' selected and "4,7" entered sends "2<Tab>4<Tab>7". Spaces around the commas
                    ' pass through unchanged.
                    strToLayerNumbers = strToLayerNumbers.Replace(",", ControlChars.Tab)
                    Dim strResult As String = ""
                    ' Among the buttons, only this request is wrapped in Try; on failure the
                    ' message is shown and the table is not reloaded.
                    Try
                        strResult = _
                            CAMRequest(CAM_Request.Replicate, _
                            intCurrentLayerNumber.ToString & ControlChars.Tab & strToLayerNumbers)
                    Catch e As Exception
                        MessageBox.Show(e.Message, "Error Retrieving Layer Info From CAMMaster", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' ToUpper accepts "ok" in any letter case here, unlike the other button
                    ' replies.
                    If strResult.ToUpper.Trim = "OK" Then
                        UpdateTableFromCAMMaster()
                    End If
                End If
            Case "btnSwap"
                ' The button is enabled only when exactly two rows are selected, and the pair is
                ' sent in list order. Example: rows 0 and 3 send "1<Tab>4".
                Dim intSwapLayerNumber1 As Integer = cintSelectedLayerNumbers(0) + 1
                Dim intSwapLayerNumber2 As Integer = cintSelectedLayerNumbers(1) + 1
                Dim strSwapLayers As String = intSwapLayerNumber1.ToString & ControlChars.Tab & _
                        intSwapLayerNumber2.ToString
                Dim strReply As String = CAMRequest(CAM_Request.Swap2Layers, strSwapLayers).Trim
                If strReply = "OK" Then
                    UpdateTableFromCAMMaster()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Re-reads the selection after each mouse click on the grid so that the button and menu states
    ''' follow what is highlighted.
    ''' </summary>
    Private Sub dgLayerInfo_RowClick(ByVal sender As Object, ByVal ea As EventArgs)
        cintSelectedLayerNumbers = GetSelectedRowIntegers()
        DetermineButtonEnableStatus()
        DetermineContextMenuEnableStatus()
    End Sub
    ''' <summary>
    ''' Column 7 holds the color index and is painted in its color; RowIndex -1 is the header row
    ''' and is ignored.
    ''' </summary>
    Private Sub dgLayerInfo_CellClick(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If e.ColumnIndex = 7 AndAlso e.RowIndex <> -1 Then
            DisplaySetLayerColorDialog(e.RowIndex)
        End If
    End Sub

    Private Sub dgLayerInfo_CellDoubleClick(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Column 2 is Name. RowIndex -1 is the header row, which is ignored. The chosen file goes
        ' only into the grid cell and reaches the host when OK saves.
        If e.ColumnIndex = 2 AndAlso e.RowIndex <> -1 Then
            ' A new dialog is made for each double click; it starts in the job directory when the
            ' host reported one.
            Dim ofdOFD As New OpenFileDialog
            ' Refreshes the directory fields from the host before the start folder is chosen.
            AssignFolderNames()
            If strCurrentJobDirectoryName <> "" Then
                ofdOFD.InitialDirectory = strCurrentJobDirectoryName
            End If
            Dim dlgResult As DialogResult = ofdOFD.ShowDialog()
            If dlgResult = DialogResult.OK Then
                ' Stores the full path that the dialog returns.
                dgLayersTable.Rows(e.RowIndex).Cells(2).Value = ofdOFD.FileName
                ' The double click has put the cell in edit mode; its editor takes the new value too.
                dgLayersTable.RefreshEdit()
                Refresh()
            End If
        End If
    End Sub
    Private Sub dgLayerInfo_EditingControlShowing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        ' Only the Type column edits with a combo box. The grid reuses its editing control, so the
        ' handler is detached first to keep it attached once.
        If TypeOf e.Control Is ComboBox Then
            RemoveHandler CType(e.Control, ComboBox).SelectedIndexChanged, AddressOf dgLayersTableComboBox_SelectedIndexChanged
            AddHandler CType(e.Control, ComboBox).SelectedIndexChanged, AddressOf dgLayersTableComboBox_SelectedIndexChanged
        End If
    End Sub
    ''' <summary>
    ''' Commits the combo box value at once, so the Type cell holds the new value, and the save sees
    ''' it, without the user leaving the cell.
    ''' </summary>
    Private Sub dgLayersTableComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        dgLayersTable.CommitEdit(DataGridViewDataErrorContexts.Commit)
        DetermineButtonEnableStatus()
    End Sub
    ''' <summary>
    ''' Dispatches by the clicked item's Name; every handled case reloads the table only when the
    ''' reply is "OK".
    ''' </summary>
    Private Sub ctxMenu_Click(ByVal sender As Object, _
        ByVal tsicea As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Select Case tsicea.ClickedItem.Name
            Case "tsmiRenumberBoardLayers"
                ' Only Renumber is wrapped in Try here; a failure shows the message and skips the
                ' reload.
                Try
                    Dim strReply As String = CAMRequest(CAM_Request.RenumberBoardLayers, String.Empty)
                    ' This reply is compared without Trim, so it must be exactly "OK"; the other
                    ' cases trim first.
                    If strReply = "OK" Then
                        UpdateTableFromCAMMaster()
                    End If
                Catch e As Exception
                    MessageBox.Show(e.Message)
                    Exit Sub
                End Try
            Case "tsmiCompact"
                ' Compact, order and combine send an empty argument, so they carry no selection.
                Dim strReply As String = CAMRequest(CAM_Request.Compact, String.Empty).Trim
                If strReply = "OK" Then
                    UpdateTableFromCAMMaster()
                End If
            Case "tsmiOrderLayersByBLayer"
                Dim strReply As String = CAMRequest(CAM_Request.OrderLayersByBLayer, String.Empty).Trim
                If strReply = "OK" Then
                    UpdateTableFromCAMMaster()
                End If
            Case "tsmiCombineByBLayer"
                Dim strReply As String = CAMRequest(CAM_Request.CombineByBLayer, String.Empty).Trim
                If strReply = "OK" Then
                    UpdateTableFromCAMMaster()
                End If
            Case "tsmiMoveDown"
                ' The selected layers go as 1-based numbers separated by tabs, as Path sends them.
                Dim strReply As String = CAMRequest(CAM_Request.MoveDown, GetSelectedLayerString()).Trim
                If strReply = "OK" Then
                    UpdateTableFromCAMMaster()
                End If
            ' Items without a case, such as tsmiMoveUp, do nothing.
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Order matters here. The handlers come first, then the Type choices that layer parsing checks
    ''' each type against, then the color map that drawing indexes, and only then the first load and
    ''' draw.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        AddEventHandlers()
        PopulateLayerTypes()
        cIndexColors = GetRGBMap()

        UpdateTableFromCAMMaster()
    End Sub
    ''' <summary>
    ''' Starts from all-off, so each call depends only on the current count. Example: two selected
    ''' rows enable Delete, Colors, Path and Swap but not Replicate. Import, Gerber options, Drill
    ''' options and Loaded stay disabled in every case.
    ''' </summary>
    Private Sub DetermineButtonEnableStatus()
        'Manage button enable status based upon the following:
        '1) if no layers are highlighted, disable all buttons but Select All.
        '2) If one row is highlighted, enable Delete, Replicate, Display Path & Name.
        '3) If two rows are highlighted, enable Delete, Swap, Display Path & Name.

        btnImportLayerFiles.Enabled = False
        btnGerberOptions.Enabled = False
        btnDrillOptions.Enabled = False
        btnReplicate.Enabled = False
        btnPath.Enabled = False
        btnLoaded.Enabled = False
        btnDelete.Enabled = False
        btnSwap.Enabled = False
        btnColors.Enabled = False

        ' Any selection enables the buttons that act on many layers; the count checks below add
        ' the ones that need exactly one or two rows.
        If cintSelectedLayerNumbers.Count <> 0 Then
            btnDelete.Enabled = True
            btnColors.Enabled = True
            btnPath.Enabled = True
        End If
        If cintSelectedLayerNumbers.Count = 1 Then
            btnReplicate.Enabled = True
        End If
        If cintSelectedLayerNumbers.Count = 2 Then
            btnSwap.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Move Up is always hidden, and Move Down shows whenever anything is selected; other menu
    ''' items are left as they are.
    ''' </summary>
    Private Sub DetermineContextMenuEnableStatus()
        tsmiMoveDown.Visible = False
        tsmiMoveUp.Visible = False
        If cintSelectedLayerNumbers.Count <> 0 Then
            tsmiMoveDown.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Takes a grid row index, or -1 for none, and shows the color dialog. A changed map that comes
    ''' back is copied and sent to the host, and a chosen color index is written into the selected
    ''' layers, which are then redrawn.
    ''' </summary>
    Private Sub DisplaySetLayerColorDialog(ByVal intSelectedLayerIndex As Integer)
        Dim intColorIndex As Integer = 1
        If intSelectedLayerIndex <> -1 Then
            ' Reads the color index column as text from the grid and converts it with CInt.
            intColorIndex = CInt(dgLayersTable.Item(7, intSelectedLayerIndex).Value)
        Else
            intColorIndex = 1
        End If
        Dim frmSetColor As New SetLayerColor
        ' A new dialog is made per call, so this handler is attached once to each dialog; it lets
        ' the dialog ask for the default colors while it is open.
        AddHandler frmSetColor.SetLayersTableProperty_Event, _
            AddressOf Me.SetLayerTableProperty_EventRaised_From_SetLayerColor

        frmSetColor.ColorIndexValues = cIndexColors
        frmSetColor.CurrentColorIndex = intColorIndex
        ' If no whole row is selected but a row index was given, that row alone is used.
        cintSelectedLayerNumbers = GetSelectedRowIntegers()
        If cintSelectedLayerNumbers.Count = 0 AndAlso intSelectedLayerIndex <> -1 Then
            cintSelectedLayerNumbers.Add(intSelectedLayerIndex)
        End If
        ' The dialog receives this collection object itself, and on OK its own list replaces it.
        frmSetColor.SelectedLayerNumbers = cintSelectedLayerNumbers
        Dim dlgResult As DialogResult = frmSetColor.ShowDialog()
        If dlgResult = Windows.Forms.DialogResult.OK Then
            cIndexColors = frmSetColor.ColorIndexValues
            cintSelectedLayerNumbers = frmSetColor.SelectedLayerNumbers
            intSelectedColorIndex = frmSetColor.NewColorIndex
            If frmSetColor.ColorIndexValuesChanged = True Then
                ' The dialog's collection can be this same one, so a new one takes the copy.
                If cIndexColors.Count <> 0 Then
                    cIndexColors = New Collection(Of Color)
                End If
                For intcIndexColorsCounter As Integer = 0 To (frmSetColor.ColorIndexValues.Count - 1)
                    cIndexColors.Add(frmSetColor.ColorIndexValues(intcIndexColorsCounter))
                Next
                Dim strColorIndexString As String = GetColorIndexString()
                ' The host is told the new map; its reply is not read.
                CAMRequest(CAM_Request.SetRGBMap, strColorIndexString)
            End If
            ' With no layers selected, only the map changes and the grid is not redrawn here.
            If cintSelectedLayerNumbers.Count <> 0 Then
                UpdateLayerColors()
            End If
        End If
        ' A redraw here or in the restore replaced the rows, so the selection is read again.
        cintSelectedLayerNumbers = GetSelectedRowIntegers()
        DetermineButtonEnableStatus()
        DetermineContextMenuEnableStatus()
    End Sub
    ''' <summary>
    ''' Rebuilds every row from the collection, one row per item in order. The eleven columns follow
    ''' the order the parser reads and PopulateLayerInfoCollectionFromForm writes back. Clearing the
    ''' rows also drops the selection, so callers re-read it after drawing.
    ''' </summary>
    Private Sub DrawTableContents(ByVal cLI As Collection(Of LayerInfo))
        Dim dgrLayerRow As DataGridViewRow
        Dim dgcLayerColorCell As DataGridViewTextBoxCell
        Dim strDataRow() As String
        Dim liLayerItem As LayerInfo
        ' The wait cursor and suspended layout cover the whole rebuild and are restored at the
        ' end.
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()
        pnlTable.SuspendLayout()

        If dgLayersTable.Rows.Count <> 0 Then dgLayersTable.Rows.Clear()

        For iCursor As Integer = 0 To (cLI.Count - 1)
            liLayerItem = cLI(iCursor)
            ' ReDim with 10 makes eleven elements, indexes 0 to 10.
            ReDim strDataRow(10)
            strDataRow(0) = liLayerItem.LayerNumber.ToString
            strDataRow(1) = liLayerItem.BoardLayerNumber.ToString
            strDataRow(2) = liLayerItem.LayerName
            strDataRow(3) = liLayerItem.LayerType
            strDataRow(4) = liLayerItem.TraceCount.ToString
            strDataRow(5) = liLayerItem.PadCount.ToString
            strDataRow(6) = liLayerItem.PolyCount.ToString
            strDataRow(7) = liLayerItem.ColorIndex.ToString
            ' The flags become "True" or "False", which CBool reads back when the grid is saved.
            strDataRow(8) = liLayerItem.LayerVisible.ToString
            strDataRow(9) = liLayerItem.LayerNegative.ToString
            strDataRow(10) = liLayerItem.LayerScratch.ToString

            dgLayersTable.Rows.Add(strDataRow)
            ' The row just added sits at iCursor because the grid was emptied first.
            dgrLayerRow = dgLayersTable.Rows(iCursor)
            dgcLayerColorCell = CType(dgrLayerRow.Cells(7), DataGridViewTextBoxCell)
            ' Back and fore colors are the same, so the number blends into its swatch. Example:
            ' color index 3 paints the cell with cIndexColors(3).
            dgcLayerColorCell.Style.BackColor = cIndexColors(liLayerItem.ColorIndex)
            dgcLayerColorCell.Style.ForeColor = cIndexColors(liLayerItem.ColorIndex)
        Next
        pnlTable.ResumeLayout()
        Me.ResumeLayout()
        Me.Cursor = Cursors.Default
    End Sub

    Private Function GetColorIndexString() As String
        'Purpose:  This method assumes that the RGB map is correct in the main form, regardless of what value
        'is defined for it in CAM_Master.
        Dim strColorIndex As String = ""
        ' Builds one line per map entry, joined by CRLF. Each line is a two-digit index, a colon
        ' and a tab, then "x" with the red, green and blue values, separated by tabs.
        Dim strColorIndexV7 As String = ""
        For iCursor As Integer = 0 To (cIndexColors.Count - 1)
            Dim strNumber As String = ""
            ' Indexes below 10 get a leading zero, and the others are written as they are.
            ' Example: 3 gives "03", and 12 gives "12".
            If iCursor < 10 Then
                strNumber = "0" & iCursor.ToString
            Else
                strNumber = iCursor.ToString
            End If
            Dim cColor As Color = cIndexColors(iCursor)
            ' Component values come from Byte.ToString, so they are decimal. Example: index 3 with
            ' red 255, green 0 and blue 16 gives "03:<Tab>x255<Tab>x0<Tab>x16".
            strColorIndexV7 = strNumber & ":" & ControlChars.Tab & "x" & cColor.R.ToString & ControlChars.Tab
            ' The CRLF goes before every line but the first, so the string has no trailing line
            ' break.
            If strColorIndex <> "" Then strColorIndex = strColorIndex & ControlChars.CrLf
            strColorIndex = strColorIndex & strColorIndexV7 & "x" & cColor.G.ToString & ControlChars.Tab
            strColorIndex = strColorIndex & "x" & cColor.B.ToString
        Next
        Return strColorIndex
    End Function
    ''' <summary>
    ''' Asks the host for folder info and keeps, from each of the first two lines, the text after
    ''' the first space.
    ''' </summary>
    Private Sub AssignFolderNames()
        Dim intTokPos As Integer = -1
        ' Splits on CR only; a LF left at the start of the next line is removed by Trim.
        Dim strInfo() As String = CAMRequest(CAM_Request.GetFolderInfo, String.Empty).Split(Chr(13))
        ' At least two lines are needed; with fewer, both fields keep whatever they held before.
        If strInfo.GetUpperBound(0) > 0 Then
            strCurrentFolderDirectoryName = strInfo(0).Trim
            ' Only the first space separates the label, so a path that contains spaces is kept
            ' whole. Example: "Dir A B" becomes "A B", and a line with no space is kept entirely.
            intTokPos = strCurrentFolderDirectoryName.IndexOf(" "c)
            If intTokPos <> -1 Then
                strCurrentFolderDirectoryName = strCurrentFolderDirectoryName.Substring(intTokPos + 1)
            End If
            intTokPos = -1
            strCurrentJobDirectoryName = strInfo(1).Trim
            intTokPos = strCurrentJobDirectoryName.IndexOf(" "c)
            If intTokPos <> -1 Then
                strCurrentJobDirectoryName = strCurrentJobDirectoryName.Substring(intTokPos + 1)
            End If
        End If
    End Sub

    Private Function GetLayerInfoFromCAMMaster() As Collection(Of LayerInfo)
        'Purpose:  To return a collection of layer information from the pl_card routine in Callbacks.cc.
        'the data string ponted to "strMraData" is sent via strMasterBuffer to "compress_master" so
        'the labels that appear here should match the fields in "strMraData".
        'Card:Master   "master string"
        Dim strMasterDataString As String = ""
        ' Holds the layers in reply order. On any error a message is shown, and the result ends
        ' with a placeholder item whose BoardLayerNumber is -100, after the layers already parsed.
        Dim cliLI As New Collection(Of LayerInfo)
        ' Every return path below sets the cursor back to Default.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If the request throws, the result is only the placeholder item.
            strMasterDataString = CAMRequest(CAM_Request.GetLayerInfoFromCAMMaster, String.Empty)
        Catch e As Exception
            strMessage = "A problem occurred while attempting to" & Chr(13) & Chr(10)
            strMessage = strMessage & "retrieve layer info from CAMMaster." & Chr(13) & Chr(10) & Chr(13) & Chr(10)
            strMessage = strMessage & e.Message
            strCaption = "Cannot Get Layer Info"
            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim liItem As New LayerInfo
            liItem.BoardLayerNumber = -100
            cliLI.Add(liItem)
            Me.Cursor = Cursors.Default
            Return cliLI
        End Try
        ' Splits on CR only; with CRLF endings, each later line starts with a LF that the Trim
        ' calls remove. A CR after the last line gives an empty last line, which then fails the
        ' integer conversion.
        Dim strLines() As String = strMasterDataString.Split(Chr(13))
        For iCursor As Integer = 0 To strLines.GetUpperBound(0)
            ' Case 0 is tested before the last index, so a one-line reply is read as the count
            ' alone and yields no layers. A two-line reply gives a count and a current layer, and
            ' still no layers.
            Select Case iCursor
                Case 0
                    '---------------------------------------------------------------------------
                    'The first line of strMasterDataString contains only the number of layers. Ignore it
                    'for now, because the array() Layers() can handle up to 255 layers. Can revisit
                    'if required.
                    '---------------------------------------------------------------------------
                Case strLines.GetUpperBound(0)
                    Dim intCurrentLayerNumber As Integer
                    Try
                        ' The host's current layer number replaces the selection list;
                        ' UpdateTableFromCAMMaster then overwrites the list again with the grid's
                        ' selection after drawing.
                        intCurrentLayerNumber = CInt(strLines(iCursor).Trim)
                        If cintSelectedLayerNumbers.Count <> 0 Then
                            cintSelectedLayerNumbers.Clear()
                        End If
                        cintSelectedLayerNumbers.Add(intCurrentLayerNumber)
                    Catch e As Exception
                        strMessage = "Could not convert last line" & Chr(13) & Chr(10)
                        strMessage = strMessage & "in CAM_Request.GetLayerInfoFromCAMMaster" & Chr(13) & Chr(10)
                        strMessage = strMessage & "to an integer."
                        strCaption = "CAM Request Error"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim liItem As New LayerInfo
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                Case Else
                    Dim liItem As New LayerInfo
                    Dim strData() As String = strLines(iCursor).Split(ControlChars.Tab)
                    ' This is the upper bound, so 10 means exactly eleven tab-separated fields, as
                    ' in
                    ' "1<Tab>1<Tab>top<Tab>SIG<Tab>0<Tab>0<Tab>0<Tab>3<Tab>True<Tab>False<Tab>False".
                    ' The messages below report this upper bound, one less than the field count.
                    Dim iNumberOfItems As Integer = strData.GetUpperBound(0)
                    If iNumberOfItems > 10 Then
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & _
                            "contains " & strData.GetUpperBound(0).ToString & " items." & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & "This is more than expected."
                        strCaption = "Too Many Items"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    ElseIf iNumberOfItems < 10 Then
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & _
                            "contains " & strData.GetUpperBound(0).ToString & " items." & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & "This is less than expected."
                        strCaption = "Too Few Items"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End If
                    Try
                        ' Fields are checked in column order, and parsing stops at the first bad
                        ' one, leaving the earlier layers in the result.
                        liItem.LayerNumber = CInt(strData(0).Trim)
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Layer Number""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The data is as follows:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    Try
                        liItem.BoardLayerNumber = CInt(strData(1).Trim)
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Board Layer Number""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The data is as follows:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    Try
                        liItem.LayerName = strData(2).Trim
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Layer Name""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The data is as follows:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    Try
                        Dim strLayerType As String = strData(3).Trim
                        ' The Type column's items are the allowed types, so PopulateLayerTypes
                        ' must have run first; Contains compares strings exactly, so letter case
                        ' must match.
                        Dim cbDGCType As DataGridViewComboBoxColumn = CType(dgLayersTable.Columns(3), DataGridViewComboBoxColumn)
                        If Not (cbDGCType.Items.Contains(strData(3).Trim)) Then
                            strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                                Chr(13) & Chr(10)
                            strMessage = strMessage & "contains an invalid ""Layer Type""." & Chr(13) & Chr(10) & _
                                Chr(13) & Chr(10)
                            strMessage = strMessage & "The invalid layer type is:" & _
                                Chr(13) & Chr(10) & Chr(13) & Chr(10)
                            strMessage = strMessage & strLines(iCursor).Trim
                            strCaption = "Invalid Layer Info Data"
                            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            liItem.BoardLayerNumber = -100
                            cliLI.Add(liItem)
                            Me.Cursor = Cursors.Default
                            Return cliLI
                        Else
                            liItem.LayerType = strLayerType
                        End If
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Layer Type""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The invalid layer type is:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    Try
                        liItem.TraceCount = CInt(strData(4).Trim)
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Trace Count""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The data is as follows:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    Try
                        liItem.PadCount = CInt(strData(5).Trim)
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Pad Count""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The data is as follows:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    Try
                        liItem.PolyCount = CInt(strData(6).Trim)
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Poly Count""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The data is as follows:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    Try
                        liItem.ColorIndex = CInt(strData(7).Trim)
                    Catch e As Exception
                        strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "contains an invalid ""Color Index""." & Chr(13) & Chr(10) & _
                            Chr(13) & Chr(10)
                        strMessage = strMessage & "The data is as follows:" & _
                            Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        strMessage = strMessage & strLines(iCursor).Trim
                        strCaption = "Invalid Layer Info Data"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        liItem.BoardLayerNumber = -100
                        cliLI.Add(liItem)
                        Me.Cursor = Cursors.Default
                        Return cliLI
                    End Try
                    ' The three flags accept True or False in any letter case after trimming;
                    ' anything else ends the parse with the placeholder.
                    Select Case strData(8).Trim.ToUpper
                        Case "TRUE"
                            liItem.LayerVisible = True
                        Case "FALSE"
                            liItem.LayerVisible = False
                        Case Else
                            strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                                Chr(13) & Chr(10)
                            strMessage = strMessage & "contains an invalid ""Layer Visible"" value." & _
                                Chr(13) & Chr(10) & Chr(13) & Chr(10)
                            strMessage = strMessage & "The invalid color index is:" & _
                                Chr(13) & Chr(10) & Chr(13) & Chr(10)
                            strMessage = strMessage & strLines(iCursor).Trim
                            strCaption = "Invalid Layer Info Data"
                            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            liItem.BoardLayerNumber = -100
                            cliLI.Add(liItem)
                            Me.Cursor = Cursors.Default
                            Return cliLI
                    End Select
                    Select Case strData(9).Trim.ToUpper
                        Case "TRUE"
                            liItem.LayerNegative = True
                        Case "FALSE"
                            liItem.LayerNegative = False
                        Case Else
                            strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                                Chr(13) & Chr(10)
                            strMessage = strMessage & "contains an invalid ""Layer Negative"" value." & _
                                Chr(13) & Chr(10) & Chr(13) & Chr(10)
                            strMessage = strMessage & "The invalid color index is:" & _
                                Chr(13) & Chr(10) & Chr(13) & Chr(10)
                            strMessage = strMessage & strLines(iCursor).Trim
                            strCaption = "Invalid Layer Info Data"
                            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            liItem.BoardLayerNumber = -100
                            cliLI.Add(liItem)
                            Me.Cursor = Cursors.Default
                            Return cliLI
                    End Select
                    Select Case strData(10).Trim.ToUpper
                        Case "TRUE"
                            liItem.LayerScratch = True
                        Case "FALSE"
                            liItem.LayerScratch = False
                        Case Else
                            strMessage = "Line number " & iCursor.ToString & " of the input data" & _
                                Chr(13) & Chr(10)
                            strMessage = strMessage & "contains an invalid ""Layer Scratch"" value." & _
                                Chr(13) & Chr(10) & Chr(13) & Chr(10)
                            strMessage = strMessage & "The invalid color index is:" & _
                                Chr(13) & Chr(10) & Chr(13) & Chr(10)
                            strMessage = strMessage & strLines(iCursor).Trim
                            strCaption = "Invalid Layer Info Data"
                            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            liItem.BoardLayerNumber = -100
                            cliLI.Add(liItem)
                            Me.Cursor = Cursors.Default
                            Return cliLI
                    End Select
                    ' A layer is added only after all eleven fields pass.
                    cliLI.Add(liItem)
            End Select
        Next
        Me.Cursor = Cursors.Default
        Return cliLI
    End Function
    ''' <summary>
    ''' Returns a new collection of 0-based row indexes in SelectedRows order. Only rows selected as
    ''' a whole count, and an empty selection gives an empty collection.
    ''' </summary>
    Private Function GetSelectedRowIntegers() As Collection(Of Integer)
        Dim cintCollection As New Collection(Of Integer)
        If dgLayersTable.SelectedRows.Count <> 0 Then
            For Each dgrRow As DataGridViewRow In dgLayersTable.SelectedRows
                cintCollection.Add(dgrRow.Index)
            Next
        End If
        Return cintCollection
    End Function
    ''' <summary>
    ''' The selected rows as 1-based layer numbers separated by tabs, in selection-list order.
    ''' </summary>
    Private Function GetSelectedLayerString() As String
        Dim strLayers As String = ""
        ' Reads the stored list rather than the grid and adds 1 to each index. Example: the list
        ' [0, 2] gives "1<Tab>3", and an empty list gives "".
        For intLayerCounter As Integer = 0 To (cintSelectedLayerNumbers.Count - 1)
            If strLayers = "" Then
                strLayers = (cintSelectedLayerNumbers(intLayerCounter) + 1).ToString
            Else
                strLayers = strLayers & ControlChars.Tab & (cintSelectedLayerNumbers(intLayerCounter) + 1).ToString
            End If
        Next
        Return strLayers
    End Function
    Public Function GetRGBMap() As Collection(Of Color)
        'Purpose:  This routine will first get the RGB map.  Clicking within the DataGridView will
        'raise a form which will return the map based upon the selection.
        'It is also possible that a problem may arise if the map is corrupted.  In that case, an error
        'will be flagged and the map manually corrected before OK can be clicked.
        Dim strReply As String
        ' One color is added per reply line, so a position in the list matches a color index.
        Dim cRGBMap As New Collection(Of Color)
        Try
            strReply = CAMRequest(CAM_Request.GetRGBMap, String.Empty)
            Dim strLines() As String = strReply.Split(Chr(13))
            For iCursor As Integer = 0 To strLines.GetUpperBound(0)
                ' Each line is trimmed and split on single spaces, and tokens 1, 3 and 5 are read
                ' as hex red, green and blue. Example: "a 1F b 00 c FF" gives red 31, green 0 and
                ' blue 255. Two spaces in a row make an empty token and shift the positions.
                Dim strWorkString() As String = strLines(iCursor).Trim.Split(" "c)
                Dim cColor As New Color
                Dim intRed As Integer = 0, intGreen As Integer = 0, intBlue As Integer = 0
                Try
                    intRed = System.Convert.ToInt32(strWorkString(1).Trim, 16)
                    intGreen = System.Convert.ToInt32(strWorkString(3).Trim, 16)
                    intBlue = System.Convert.ToInt32(strWorkString(5).Trim, 16)
                    ' Alpha 255 marks a color that parsed.
                    cColor = Color.FromArgb(255, intRed, intGreen, intBlue)
                    cRGBMap.Add(cColor)
                Catch e As Exception
                    ' A line that fails still adds an entry, with alpha 0 and whatever components
                    ' parsed before the failure, so later entries keep their positions. A
                    ' component above 255 makes this FromArgb throw too, and the outer Catch then
                    ' ends the loop with the colors gathered so far.
                    cColor = Color.FromArgb(0, intRed, intGreen, intBlue)
                    cRGBMap.Add(cColor)
                    MessageBox.Show(e.Message)
                End Try
            Next
        Catch e As Exception
            ' A failed request shows the message and returns an empty or partial map.
            MessageBox.Show(e.Message)
        End Try
        Return cRGBMap
    End Function
    ''' <summary>
    ''' The delegate must be supplied here because Load sends requests through it straight away; a
    ''' Nothing delegate fails with NullReferenceException on the first call.
    ''' </summary>
    Public Sub New(ByVal request As CAMRequestDelegate)
        ' The Me.InitializeComponent call is required for the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CAMRequest = request
        IsFirstTime = True
    End Sub

    ''' <summary>
    ''' Rebuilds layer items from the first intNumberOfRows grid rows, mapping each cell by its
    ''' column index in the order DrawTableContents writes. Rows(i) raises
    ''' ArgumentOutOfRangeException if the grid has fewer rows, and CInt or CBool raise
    ''' InvalidCastException on text they cannot convert.
    ''' </summary>
    Private Function PopulateLayerInfoCollectionFromForm(ByVal intNumberOfRows As Integer) As Collection(Of LayerInfo)
        'Purpose:  This function will populate a collection of layer information based upon the current layers
        'table.
        Dim cLayerInfo As New Collection(Of LayerInfo)
        For iRowCursor As Integer = 0 To (intNumberOfRows - 1)
            Dim dgrRow As DataGridViewRow = dgLayersTable.Rows(iRowCursor)
            Dim liItem As New LayerInfo
            For iColumnCursor As Integer = 0 To (dgrRow.Cells.Count - 1)
                Dim dgcCell As DataGridViewCell = dgrRow.Cells(iColumnCursor)
                Select Case dgcCell.ColumnIndex
                    Case 0
                        liItem.LayerNumber = CInt(dgcCell.Value)
                    Case 1
                        liItem.BoardLayerNumber = CInt(dgcCell.Value)
                    Case 2
                        ' A cell whose Value is Nothing fails on ToString here.
                        liItem.LayerName = dgcCell.Value.ToString
                    Case 3
                        liItem.LayerType = dgcCell.Value.ToString
                    Case 4
                        liItem.TraceCount = CInt(dgcCell.Value)
                    Case 5
                        liItem.PadCount = CInt(dgcCell.Value)
                    Case 6
                        liItem.PolyCount = CInt(dgcCell.Value)
                    Case 7
                        liItem.ColorIndex = CInt(dgcCell.Value)
                    Case 8
                        liItem.LayerVisible = CBool(dgcCell.Value)
                    Case 9
                        liItem.LayerNegative = CBool(dgcCell.Value)
                    Case 10
                        liItem.LayerScratch = CBool(dgcCell.Value)
                End Select
            Next
            cLayerInfo.Add(liItem)
        Next
        Return cLayerInfo
    End Function

    ''' <summary>
    ''' Clears and refills the Type choices, so calling it again does not add them a second time;
    ''' parsing accepts only the types in this list.
    ''' </summary>
    Private Sub PopulateLayerTypes()
        'Purpose:  This method populates the dropdowns within the Layer_Type column of the dgLayersTable.
        Dim cbDGCType As DataGridViewComboBoxColumn = CType(dgLayersTable.Columns(3), DataGridViewComboBoxColumn)
        If cbDGCType.Items.Count <> 0 Then
            cbDGCType.Items.Clear()
        End If
        Me.SuspendLayout()
        pnlTable.SuspendLayout()
        cbDGCType.Items.Add("SIG")
        cbDGCType.Items.Add("PAD")
        cbDGCType.Items.Add("DRI")
        cbDGCType.Items.Add("VIA")
        cbDGCType.Items.Add("VID")
        cbDGCType.Items.Add("CPU")
        cbDGCType.Items.Add("CPL")
        cbDGCType.Items.Add("SKU")
        cbDGCType.Items.Add("SKL")
        cbDGCType.Items.Add("MSU")
        cbDGCType.Items.Add("MSL")
        cbDGCType.Items.Add("SPU")
        cbDGCType.Items.Add("SPL")
        cbDGCType.Items.Add("GD1")
        cbDGCType.Items.Add("GD2")
        cbDGCType.Items.Add("GD3")
        cbDGCType.Items.Add("GD4")
        cbDGCType.Items.Add("GD5")
        cbDGCType.Items.Add("PW1")
        cbDGCType.Items.Add("PW2")
        cbDGCType.Items.Add("PW3")
        cbDGCType.Items.Add("PW4")
        cbDGCType.Items.Add("PW5")
        cbDGCType.Items.Add("P01")
        cbDGCType.Items.Add("P02")
        cbDGCType.Items.Add("P03")
        cbDGCType.Items.Add("P04")
        cbDGCType.Items.Add("P05")
        cbDGCType.Items.Add("BOL")
        cbDGCType.Items.Add("OTH")
        cbDGCType.Items.Add("NFL")
        cbDGCType.Items.Add("PTH")
        cbDGCType.Items.Add("NTH")
        cbDGCType.Items.Add("BLI")
        cbDGCType.Items.Add("BUR")
        cbDGCType.Items.Add("ROU")
        cbDGCType.Items.Add("RPE")
        cbDGCType.Items.Add("RNE")
        cbDGCType.Items.Add("RNI")
        cbDGCType.Items.Add("RNI")
        cbDGCType.Items.Add("STU")
        cbDGCType.Items.Add("STL")
        cbDGCType.Items.Add("PLA")
        cbDGCType.Items.Add("SCG")
        cbDGCType.Items.Add("GS1")
        cbDGCType.Items.Add("GS2")
        cbDGCType.Items.Add("GS3")
        cbDGCType.Items.Add("GS4")
        cbDGCType.Items.Add("GS5")
        cbDGCType.Items.Add("PS1")
        cbDGCType.Items.Add("PS2")
        cbDGCType.Items.Add("PS3")
        cbDGCType.Items.Add("PS4")
        cbDGCType.Items.Add("PS5")
        cbDGCType.Items.Add("P06")
        cbDGCType.Items.Add("P07")
        cbDGCType.Items.Add("P08")
        cbDGCType.Items.Add("P09")
        ' Adds "P10" through "P99", which together with P01 to P09 above covers P01 to P99.
        For iCursor As Integer = 10 To 99
            cbDGCType.Items.Add("P" & iCursor.ToString)
        Next
        pnlTable.ResumeLayout()
        Me.ResumeLayout()
    End Sub

    Private Sub SaveLayerInfoToCAMMaster()
        '******************************************************************************
        'Information is retrieved from a routine within Custom.cc within CAM_Master.
        'The first line String contains the Layer_Number followed by Tab appended.
        'Each subsequent line contains Layer_Name, Trace_Count, Pad_Count, Poly_Count, Color_Index,
        'Visible, Negative, and Scratch_Layer.
        'Do not allow the "Layer_Type" or Layer_Number" to be modified by the user.
        '******************************************************************************
        cLayerInfo = PopulateLayerInfoCollectionFromForm(255)
        ' The payload starts with "255", then has one CRLF-separated line per grid row with eleven
        ' tab-separated fields in column order, then a last line with intCurrentLayerNumber.
        ' Example row:
        ' "1<Tab>1<Tab>top<Tab>SIG<Tab>10<Tab>20<Tab>3<Tab>5<Tab>True<Tab>False<Tab>False".
        ' Exactly 255 grid rows are read above, so the grid must hold at least that many.
        Dim strLayerInfo As String = "255"
        For iCursor As Integer = 0 To (cLayerInfo.Count - 1)
            Dim liLayerInfo As LayerInfo = cLayerInfo(iCursor)
            strLayerInfo = strLayerInfo & ControlChars.CrLf
            strLayerInfo = strLayerInfo & liLayerInfo.LayerNumber.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.BoardLayerNumber.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.LayerName & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.LayerType.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.TraceCount.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.PadCount.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.PolyCount.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.ColorIndex.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.LayerVisible.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.LayerNegative.ToString & ControlChars.Tab
            strLayerInfo = strLayerInfo & liLayerInfo.LayerScratch.ToString
        Next
        strLayerInfo = strLayerInfo & ControlChars.CrLf & intCurrentLayerNumber.ToString

        Try
            ' The reply is not read; only an exception is reported, and it does not stop OK from
            ' closing the form.
            CAMRequest(CAM_Request.SaveLayerInfoToCAMMaster, strLayerInfo)
        Catch e As Exception
            MessageBox.Show(e.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Reload path after each successful change on the host. It fetches and parses the layers,
    ''' redraws, which clears the selection, reads whatever selection the grid then holds, and
    ''' recomputes the button and menu states.
    ''' </summary>
    Private Sub UpdateTableFromCAMMaster()
        cLayerInfo = GetLayerInfoFromCAMMaster()
        DrawTableContents(cLayerInfo)
        cintSelectedLayerNumbers = GetSelectedRowIntegers()
        DetermineButtonEnableStatus()
        DetermineContextMenuEnableStatus()
    End Sub
    ''' <summary>
    ''' Writes the chosen color index into the layer items named by the selection list and redraws
    ''' from cLayerInfo; the change reaches the host only when OK saves the grid.
    ''' </summary>
    Private Sub UpdateLayerColors()
        For iCursor As Integer = 0 To (cintSelectedLayerNumbers.Count - 1)
            cLayerInfo(cintSelectedLayerNumbers(iCursor) - 1).ColorIndex = _
                intSelectedColorIndex
        Next
        DrawTableContents(cLayerInfo)
    End Sub
    ''' <summary>
    ''' Runs while the color dialog is open, whenever that dialog asks for a table property to be
    ''' set.
    ''' </summary>
    Private Sub SetLayerTableProperty_EventRaised_From_SetLayerColor(ByVal sender As Object, _
        ByVal e As SetLayerColor.SetLayersTableProperty_EventArgs)
        Dim strPropToSet As String = e.PropertyToSet
        Select Case strPropToSet
            Case "RestoreDefaultColorIndexValues"
                Dim frmSetColor As SetLayerColor = CType(sender, SetLayerColor)
                ' The map is read back whatever the reply, but the open dialog and the grid are
                ' refreshed only on "OK".
                Dim strReply As String = CAMRequest(CAM_Request.RestoreDefaultColorIndexValues, String.Empty)
                cIndexColors = GetRGBMap()
                If strReply.Trim = "OK" Then
                    frmSetColor.ColorIndexValues = cIndexColors
                    ' Layers are reloaded and redrawn so that the grid shows the restored colors;
                    ' the selection is re-read once the dialog closes.
                    cLayerInfo = GetLayerInfoFromCAMMaster()
                    DrawTableContents(cLayerInfo)
                    DetermineButtonEnableStatus()
                End If
            ' Any other property name shows a message and changes nothing.
            Case Else
                MessageBox.Show("Additional cases need to be handled in MainForm; " & _
                    "SetGCProperty_EventRaised_From_EditColorIndexValues;", "Alert to programmer!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
        End Select
    End Sub
End Class
