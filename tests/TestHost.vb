Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection

''' <summary>
''' The test's own host: answers each request of the plug-in in the protocol's form, from a job of
''' 255 layers and a 16-entry palette, and records every request it was sent.
''' </summary>
Friend Class TestHost
    Friend Layers As New List(Of String)
    Friend Palette As New List(Of Color)
    ' What RestoreDefaultColorIndexValues puts back.
    Friend DefaultPalette As New List(Of Color)
    Friend JobFolder As String = "/tmp/job"
    Friend Ops As New List(Of Integer)
    Friend Args As New List(Of String)
    ' A reply set here for a request number replaces the computed one.
    Friend Replies As New Dictionary(Of Integer, String)

    Friend Sub New()
        For intLayer As Integer = 1 To 255
            Layers.Add(intLayer & vbTab & "0" & vbTab & "" & vbTab & "SIG" & vbTab & "0" & vbTab & "0" & _
                vbTab & "0" & vbTab & (intLayer Mod 16) & vbTab & "True" & vbTab & "False" & vbTab & "False")
        Next
        For intIndex As Integer = 0 To 15
            Palette.Add(Color.FromArgb(255, intIndex * 16, 255 - intIndex * 16, intIndex))
            DefaultPalette.Add(Color.FromArgb(255, 200, intIndex * 8, 100))
        Next
    End Sub

    Friend Function Request(ByVal intOp As Integer, ByVal strArg As String) As String
        Ops.Add(intOp)
        Args.Add(strArg)
        If Replies.ContainsKey(intOp) Then Return Replies(intOp)
        Select Case intOp
            Case LayerTable.CAM_Request.GetLayerInfoFromCAMMaster
                Return "255" & vbCrLf & String.Join(vbCrLf, Layers) & vbCrLf & "1"
            Case LayerTable.CAM_Request.GetRGBMap
                Return String.Join(vbCr, Palette.Select(Function(cColor) "R " & Hex(cColor.R) & " G " & Hex(cColor.G) & " B " & Hex(cColor.B)))
            Case LayerTable.CAM_Request.RestoreDefaultColorIndexValues
                Palette = New List(Of Color)(DefaultPalette)
            Case LayerTable.CAM_Request.GetFolderInfo
                Return "Current: /tmp/current" & vbCr & "Job: " & JobFolder
        End Select
        Return "OK"
    End Function

    ''' <summary>
    ''' The last argument sent with the given request, or Nothing when it was never sent.
    ''' </summary>
    Friend Function LastArg(ByVal intOp As Integer) As String
        Dim intAt As Integer = Ops.LastIndexOf(intOp)
        If intAt = -1 Then Return Nothing
        Return Args(intAt)
    End Function

    ''' <summary>
    ''' Whether the table was reloaded after the last request of the given number.
    ''' </summary>
    Friend Function ReloadedAfter(ByVal intOp As Integer) As Boolean
        Return Ops.LastIndexOf(LayerTable.CAM_Request.GetLayerInfoFromCAMMaster) > Ops.LastIndexOf(intOp)
    End Function
End Class

''' <summary>
''' Each test class inherits this: after each test, answers still waiting and forms still open go.
''' </summary>
Public MustInherit Class UITest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each tmrTimer As Timer In lstWaitingAnswers
            tmrTimer.Stop()
        Next
        lstWaitingAnswers.Clear()
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList
            frmOpen.Dispose()
        Next
    End Sub
End Class

Friend Module UI
    Friend lstWaitingAnswers As New List(Of Timer)

    ''' <summary>
    ''' Creates the layer table as the host does, and shows it so that its Load runs.
    ''' </summary>
    Friend Function OpenTable(ByVal host As TestHost) As LayerTable
        Dim frmTable As New LayerTable(AddressOf host.Request)
        frmTable.Show()
        Application.DoEvents()
        Return frmTable
    End Function

    ''' <summary>
    ''' Answers the next form, shown while a handler runs, that isTarget picks: a timer on the UI
    ''' thread finds it among the open forms and runs the answer on it. It gives up after 5 s.
    ''' </summary>
    Friend Sub AnswerWhen(ByVal isTarget As Func(Of Form, Boolean), ByVal answerForm As Action(Of Form))
        Dim tmrTimer As New Timer With {.Interval = 50}
        Dim intTicks As Integer = 0
        lstWaitingAnswers.Add(tmrTimer)
        AddHandler tmrTimer.Tick, Sub()
                                      intTicks += 1
                                      If intTicks > 100 Then tmrTimer.Stop()
                                      For Each frmOpen As Form In Application.OpenForms
                                          If frmOpen.Visible AndAlso isTarget(frmOpen) Then
                                              tmrTimer.Stop()
                                              answerForm(frmOpen)
                                              Exit For
                                          End If
                                      Next
                                  End Sub
        tmrTimer.Start()
    End Sub

    Friend Sub Answer(Of T As Form)(ByVal answerForm As Action(Of T))
        AnswerWhen(Function(frm) TypeOf frm Is T, Sub(frm) answerForm(CType(frm, T)))
    End Sub

    ''' <summary>
    ''' Closes the next message box, adding its caption to lstCaptions.
    ''' </summary>
    Friend Sub AnswerMessageBox(ByVal lstCaptions As List(Of String))
        AnswerWhen(Function(frm) frm.GetType.Name = "MessageBoxForm", Sub(frm)
                                                                          lstCaptions.Add(frm.Text)
                                                                          frm.Close()
                                                                      End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next colour or file dialog, whose window is Windows Forms' own: answerDialog
    ''' fills it, then its OK or Open button is clicked.
    ''' </summary>
    Friend Sub AnswerCommonDialog(ByVal answerDialog As Action(Of Form))
        AnswerWhen(Function(frm) frm.GetType.Name = "DialogForm", Sub(frm)
                                                                      answerDialog(frm)
                                                                      AllControls(frm).OfType(Of Button).First(Function(btn) btn.Text = "OK" OrElse btn.Text = "Open").PerformClick()
                                                                  End Sub)
    End Sub

    Friend Function AllControls(ByVal ctlParent As Control) As List(Of Control)
        Dim lstControls As New List(Of Control) From {ctlParent}
        For Each ctlChild As Control In ctlParent.Controls
            lstControls.AddRange(AllControls(ctlChild))
        Next
        Return lstControls
    End Function

    ''' <summary>
    ''' Raises an event of a control as the user's mouse or keyboard would, through its protected On... method or WndProc.
    ''' </summary>
    Friend Sub Raise(ByVal ctlTarget As Object, ByVal strMethod As String, ByVal eaArgs As Object)
        ctlTarget.GetType.GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctlTarget, New Object() {eaArgs})
    End Sub

    ''' <summary>
    ''' Types one character into a control, as a key the user presses: its WM_CHAR message.
    ''' </summary>
    Friend Sub TypeKey(ByVal ctlTarget As Control, ByVal chKey As Char)
        Raise(ctlTarget, "WndProc", Message.Create(ctlTarget.Handle, &H102, New IntPtr(AscW(chKey)), IntPtr.Zero))
    End Sub

    ''' <summary>
    ''' Selects the given rows, whole, and clicks the grid, as row-header clicks do.
    ''' </summary>
    Friend Sub SelectRows(ByVal frmTable As LayerTable, ByVal ParamArray intRows() As Integer)
        frmTable.dgLayersTable.ClearSelection()
        For Each intRow As Integer In intRows
            frmTable.dgLayersTable.Rows(intRow).Selected = True
        Next
        Raise(frmTable.dgLayersTable, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks an item of the grid's context menu.
    ''' </summary>
    Friend Sub ClickMenuItem(ByVal frmTable As LayerTable, ByVal tsiItem As ToolStripItem)
        Raise(frmTable.ctxMenuStrip, "OnItemClicked", New ToolStripItemClickedEventArgs(tsiItem))
    End Sub

    Friend Function CellColor(ByVal frmTable As LayerTable, ByVal intRow As Integer) As Integer
        Return frmTable.dgLayersTable.Rows(intRow).Cells(7).Style.BackColor.ToArgb
    End Function
End Module
