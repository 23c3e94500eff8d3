Imports System.Collections.Generic

''' <summary>
''' The test's own host: answers each request of the plug-in in the protocol's form, from a job of
''' 255 layers and a 16-entry palette, and records every request it was sent.
''' </summary>
Friend Class TestHost
    Friend Layers As New List(Of String)
    Friend Palette As New List(Of Color)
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
                Dim strLines As New List(Of String)
                For Each cColor As Color In Palette
                    strLines.Add("R " & Hex(cColor.R) & " G " & Hex(cColor.G) & " B " & Hex(cColor.B))
                Next
                Return String.Join(vbCr, strLines)
            Case LayerTable.CAM_Request.GetFolderInfo
                Return "Current: /tmp/current" & vbCr & "Job: /tmp/job"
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
End Class

Friend Module UI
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
    ''' Answers the next modal form of type T, or message box, that a handler opens: a timer on the
    ''' UI thread finds it among the open forms and runs the answer on it.
    ''' </summary>
    Friend Sub Answer(Of T As Form)(ByVal answerForm As Action(Of T))
        Dim tmrTimer As New Timer With {.Interval = 50}
        AddHandler tmrTimer.Tick, Sub()
                                      For Each frmOpen As Form In Application.OpenForms
                                          If TypeOf frmOpen Is T AndAlso frmOpen.Visible Then
                                              tmrTimer.Stop()
                                              answerForm(CType(frmOpen, T))
                                              Exit For
                                          End If
                                      Next
                                  End Sub
        tmrTimer.Start()
    End Sub
End Module
