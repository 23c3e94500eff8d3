Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Linq

''' <summary>
''' The rules and error paths that the jobs rest on.
''' </summary>
Public Class LayerTableRuleTests
    Inherits UITest

    ''' <summary>
    ''' Each line is placed as layer 3. The four cases are 10 fields (too few), 12 fields (too
    ''' many), an unknown type XYZ, and a Visible value of "Yes" where True or False is expected.
    ''' </summary>
    <Theory>
    <InlineData("3" & vbTab & "0" & vbTab & "" & vbTab & "SIG" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "3" & vbTab & "True" & vbTab & "False", "Too Few Items")>
    <InlineData("3" & vbTab & "0" & vbTab & "" & vbTab & "SIG" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "3" & vbTab & "True" & vbTab & "False" & vbTab & "False" & vbTab & "x", "Too Many Items")>
    <InlineData("3" & vbTab & "0" & vbTab & "" & vbTab & "XYZ" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "3" & vbTab & "True" & vbTab & "False" & vbTab & "False", "Invalid Layer Info Data")>
    <InlineData("3" & vbTab & "0" & vbTab & "" & vbTab & "SIG" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "3" & vbTab & "Yes" & vbTab & "False" & vbTab & "False", "Invalid Layer Info Data")>
    Public Sub ABadHostLineStopsTheLoadWithTheMarker(ByVal strLine As String, ByVal strCaption As String)
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        ' The line is changed after the table has opened, so only the next reload reads it.
        host.Layers(2) = strLine
        Dim lstCaptions As New List(Of String)
        AnswerMessageBox(lstCaptions)
        Try
            ' Compact is used just to cause a reload.
            ClickMenuItem(frmTable, frmTable.tsmiCompact)
        Catch ex As Exception
            ' The marker's colour index has no palette entry, so drawing it ends the reload.
        End Try
        ' Exactly one message box is expected, with the caption for that kind of fault.
        Assert.Equal({strCaption}, lstCaptions)
        ' Row 1 loaded normally before the bad line.
        Assert.Equal("2", frmTable.dgLayersTable.Rows(1).Cells(0).Value)
        ' The bad layer's row is expected to carry board layer "-100" as the marker.
        Assert.Equal("-100", frmTable.dgLayersTable.Rows(2).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub AnUnreadablePaletteLineKeepsItsPlaceAsTransparent()
        Dim host As New TestHost
        ' The host's own palette reply is taken, and its fifth line is made unreadable, with ZZ
        ' where a hex red should be.
        Dim strLines As List(Of String) = host.Request(LayerTable.CAM_Request.GetRGBMap, "").Split(ControlChars.Cr).ToList
        strLines(5) = "R ZZ G 00 B 00"
        host.Replies(LayerTable.CAM_Request.GetRGBMap) = String.Join(vbCr, strLines)
        Dim lstCaptions As New List(Of String)
        AnswerMessageBox(lstCaptions)
        Dim frmTable As LayerTable = OpenTable(host)
        Assert.Single(lstCaptions)
        ' Row 4 is layer 5, which uses entry 5. That entry is expected to be transparent, with
        ' alpha 0.
        Assert.Equal(0, frmTable.dgLayersTable.Rows(4).Cells(7).Style.BackColor.A)
        ' Row 5 uses entry 6, which still holds the host's colour, so later entries were not
        ' shifted up.
        Assert.Equal(host.Palette(6).ToArgb, CellColor(frmTable, 5))
    End Sub

    <Fact>
    Public Sub OnlyAnOkReplyReloadsTheTable()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        SelectRows(frmTable, 0)
        ' An error reply is expected to stop the reload.
        host.Replies(LayerTable.CAM_Request.DeleteLayers) = "Error: no layer"
        frmTable.btnDelete.PerformClick()
        Assert.False(host.ReloadedAfter(LayerTable.CAM_Request.DeleteLayers))
        ' Replicate ignores case; Compact trims; Renumber takes the reply as it is.
        SelectRows(frmTable, 0)
        ' A lowercase "ok" still counts for Replicate.
        host.Replies(LayerTable.CAM_Request.Replicate) = "ok"
        Answer(Of GetLayerNumbers)(Sub(frmNumbers)
                                       frmNumbers.txtLayers.Text = "2"
                                       frmNumbers.btnOK.PerformClick()
                                   End Sub)
        frmTable.btnReplicate.PerformClick()
        Assert.True(host.ReloadedAfter(LayerTable.CAM_Request.Replicate))
        ' For Compact, a reply with a leading space and a trailing CRLF still counts once trimmed.
        host.Replies(LayerTable.CAM_Request.Compact) = " OK" & vbCrLf
        ClickMenuItem(frmTable, frmTable.tsmiCompact)
        Assert.True(host.ReloadedAfter(LayerTable.CAM_Request.Compact))
        host.Replies(LayerTable.CAM_Request.RenumberBoardLayers) = "OK "
        ClickMenuItem(frmTable, frmTable.tsmiRenumberBoardLayers)
        Assert.False(host.ReloadedAfter(LayerTable.CAM_Request.RenumberBoardLayers))
    End Sub
End Class

Public Class DialogRuleTests
    Inherits UITest

    <Fact>
    Public Sub LayerStringExpandsRangesAndGivesErrorForBadText()
        ' LayerString turns the typed text into comma-separated layer numbers, with ranges
        ' expanded.
        Dim frmNumbers As New GetLayerNumbers
        Dim dicCases As New Dictionary(Of String, String) From {
            {"1-3,5", "1,2,3, 5"}, {"5-3,7", "7"}, {"2-4", "2,3,4"}, {"", "Error"}, {"1,,2", "Error"}}
        Dim lstCaptions As New List(Of String)
        For Each kvCase As KeyValuePair(Of String, String) In dicCases
            frmNumbers.txtLayers.Text = kvCase.Key
            ' A message box is answered only for the non-empty error case, since empty text is
            ' expected to show none.
            If kvCase.Key <> "" AndAlso kvCase.Value = "Error" Then AnswerMessageBox(lstCaptions)
            Assert.Equal(kvCase.Value, frmNumbers.LayerString)
        Next
        ' Empty text gives Error with no message; the empty item shows one.
        Assert.Equal({"Get Layer Error"}, lstCaptions)
        ' Entering the box selects what is in it, so typing replaces it.
        frmNumbers.Show()
        frmNumbers.txtLayers.Text = "12"
        ' "12" is two characters, so entering the box should select both.
        Raise(frmNumbers.txtLayers, "OnEnter", EventArgs.Empty)
        Assert.Equal(2, frmNumbers.txtLayers.SelectionLength)
    End Sub

    <Fact>
    Public Sub BadLayerTextKeepsTheColourDialogOpen()
        Dim frmSetColor As New SetLayerColor
        frmSetColor.ColorIndexValues = New Collection(Of Color)(New TestHost().Palette)
        ' CurrentColorIndex is set, but the third case still needs a label click. Setting the
        ' index alone is expected not to count as picking a new colour.
        frmSetColor.CurrentColorIndex = 1
        frmSetColor.Show()
        Dim lstCaptions As New List(Of String)
        ' The expected captions are "No Layers Specified" for empty text, "New Color Not Set" for
        ' "2" with no pick, and "Illegal Character" for the semicolon.
        For Each strText As String In {"", "2", "2;3"}
            ' The third case has a colour picked, so only its character is wrong.
            If strText = "2;3" Then Raise(frmSetColor.lbl_3, "OnClick", EventArgs.Empty)
            frmSetColor.txtApplyNewColorToLayers.Text = strText
            AnswerMessageBox(lstCaptions)
            frmSetColor.btnOK.PerformClick()
            ' Each refusal keeps the dialog open with the typed text as it was.
            Assert.True(frmSetColor.Visible)
            Assert.Equal(strText, frmSetColor.txtApplyNewColorToLayers.Text)
        Next
        Assert.Equal({"No Layers Specified", "New Color Not Set", "Illegal Character"}, lstCaptions)
    End Sub

    ''' <summary>
    ''' The 0-based rows are shown as 1-based layers, with runs merged. For example, rows 1, 2, 3
    ''' and 5 become layers 2 to 4 and 6, shown as "2-4,6".
    ''' </summary>
    <Theory>
    <InlineData("1 2 3 5", "2-4,6")>
    <InlineData("1 5 6 7", "2,6-8")>
    <InlineData("5 1", "2,6")>
    <InlineData("4", "5")>
    <InlineData("98 99 100 120", "99-101,121")>
    Public Sub SelectedRowsShowAsOneBasedRuns(ByVal strRows As String, ByVal strShown As String)
        Dim frmSetColor As New SetLayerColor
        ' Rows given as "5 1" are expected as "2,6", so the rows are put in order before they are
        ' shown.
        frmSetColor.SelectedLayerNumbers = New Collection(Of Integer)(strRows.Split(" "c).Select(Function(s) CInt(s)).ToList)
        Assert.Equal(strShown, frmSetColor.txtApplyNewColorToLayers.Text)
    End Sub

    <Fact>
    Public Sub APaletteColourAlreadyInUseIsRefused()
        Dim palette As New Collection(Of Color)(New TestHost().Palette)
        Dim frmEdit As New EditColorIndexValues
        frmEdit.ColorIndexValues = palette
        frmEdit.Show()
        Dim lstCaptions As New List(Of String)
        ' The colour dialog answers with the colour already in entry 1.
        AnswerCommonDialog(Sub(frmDialog) frmEdit.clrDialog.Color = palette(1))
        AnswerMessageBox(lstCaptions)
        Dim cBefore As Color = palette(7)
        frmEdit.btnChange_7.PerformClick()
        Assert.Equal({"Color Not Unique"}, lstCaptions)
        ' Entry 7 keeps its old colour after the refusal.
        Assert.Equal(cBefore, palette(7))
    End Sub
End Class
