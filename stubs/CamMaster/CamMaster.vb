''' <summary>
''' A plain stand-in for the CAMMaster host, not part of the plug-in. It does the host's part and
''' no more: it holds one job of 255 layers read from a layers file, opens the real LayerTable on
''' it, answers each request in the host protocol's form, and prints every request it gets.
''' </summary>
Module CamMaster
    ''' <summary>
    ''' One entry per layer, in order, each the 11 protocol fields: layer number, board layer,
    ''' name, type, trace count, pad count, poly count, colour index, visible, negative, scratch.
    ''' </summary>
    Private m_Layers As New List(Of String())
    Private m_Palette As New List(Of Color)
    Private m_LayersFile As String = ""
    Private m_CurrentLayer As Integer = 1
    Private ReadOnly cDefaultPalette() As Color = { _
        Color.Black, Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Magenta, Color.Cyan, _
        Color.White, Color.Gray, Color.Maroon, Color.Green, Color.Navy, Color.Olive, Color.Purple, _
        Color.Teal, Color.Orange}

    <STAThread()> _
    Sub Main(ByVal args() As String)
        m_LayersFile = Path.GetFullPath(args(0))
        For Each strLine As String In File.ReadAllLines(m_LayersFile)
            If strLine.Trim <> "" AndAlso m_Layers.Count < 255 Then m_Layers.Add(strLine.Split(ControlChars.Tab))
        Next
        Do While m_Layers.Count < 255
            m_Layers.Add(EmptyLayer())
        Loop
        NumberLayers()
        m_Palette.AddRange(cDefaultPalette)
        Dim frmTable As New LayerTable(AddressOf Request)
        frmTable.ShowDialog()
    End Sub

    ''' <summary>
    ''' The request function handed to the plug-in. A request whose argument can't be read gets a
    ''' plain error text and leaves the job as it was.
    ''' </summary>
    Private Function Request(ByVal intOp As Integer, ByVal strArg As String) As String
        Dim strReply As String
        Try
            strReply = Answer(CType(intOp, LayerTable.CAM_Request), strArg)
        Catch ex As Exception
            strReply = "Error: " & ex.Message
        End Try
        Console.WriteLine(CType(intOp, LayerTable.CAM_Request).ToString & " [" & _
            strArg.Replace(ControlChars.Tab, "\t").Replace(ControlChars.Cr, "\r").Replace(ControlChars.Lf, "\n") & _
            "] -> " & strReply.Split(ControlChars.Cr, ControlChars.Lf)(0))
        Return strReply
    End Function

    Private Function Answer(ByVal crOp As LayerTable.CAM_Request, ByVal strArg As String) As String
        Dim strFields() As String = strArg.Split(ControlChars.Tab)
        Dim strLines() As String = strArg.Split(New String() {ControlChars.CrLf}, StringSplitOptions.None)
        Select Case crOp
            Case LayerTable.CAM_Request.GetLayerInfoFromCAMMaster
                Return "255" & ControlChars.CrLf & String.Join(ControlChars.CrLf, LayerLines()) & _
                    ControlChars.CrLf & m_CurrentLayer.ToString
            Case LayerTable.CAM_Request.SaveLayerInfoToCAMMaster
                If strLines.Length <> 257 Then Throw New FormatException("expected 255 layer lines")
                Dim lstLayers As New List(Of String())
                For intLine As Integer = 1 To 255
                    lstLayers.Add(strLines(intLine).Split(ControlChars.Tab))
                    If lstLayers(intLine - 1).Length <> 11 Then Throw New FormatException("line " & intLine & " has not 11 fields")
                Next
                m_CurrentLayer = CInt(strLines(256))
                m_Layers = lstLayers
                File.WriteAllLines(m_LayersFile, LayerLines())
            Case LayerTable.CAM_Request.GetRGBMap
                Return String.Join(ControlChars.Cr, m_Palette.Select(Function(cColor) _
                    "R " & cColor.R.ToString("X2") & " G " & cColor.G.ToString("X2") & " B " & cColor.B.ToString("X2")))
            Case LayerTable.CAM_Request.SetRGBMap
                ' Each line: the index, colon, tab, then x and the decimal red, green and blue, tab separated.
                Dim lstPalette As New List(Of Color)
                For Each strLine As String In strLines
                    Dim strColor() As String = strLine.Split(ControlChars.Tab)
                    If strColor.Length <> 4 OrElse strColor(0) <> lstPalette.Count.ToString("00") & ":" Then
                        Throw New FormatException("bad palette line " & strLine)
                    End If
                    lstPalette.Add(Color.FromArgb(CInt(strColor(1).Substring(1)), CInt(strColor(2).Substring(1)), _
                        CInt(strColor(3).Substring(1))))
                Next
                If lstPalette.Count <> 16 Then Throw New FormatException("expected 16 palette lines")
                m_Palette = lstPalette
            Case LayerTable.CAM_Request.RestoreDefaultColorIndexValues
                m_Palette = New List(Of Color)(cDefaultPalette)
            Case LayerTable.CAM_Request.DeleteLayers
                For Each intIndex As Integer In LayerIndices(strFields, 0).Distinct.OrderByDescending(Function(i) i)
                    m_Layers.RemoveAt(intIndex)
                    m_Layers.Add(EmptyLayer())
                Next
            Case LayerTable.CAM_Request.Swap2Layers
                Dim lstIndices As List(Of Integer) = LayerIndices(strFields, 0)
                If lstIndices.Count <> 2 Then Throw New FormatException("expected two layers")
                SwapLayers(lstIndices(0), lstIndices(1))
            Case LayerTable.CAM_Request.Compact
                m_Layers = m_Layers.Where(Function(s) s(2) <> "").Concat(m_Layers.Where(Function(s) s(2) = "")).ToList
            Case LayerTable.CAM_Request.RenumberBoardLayers
                Dim intBoardLayer As Integer = 0
                For Each strLayer As String() In m_Layers.Where(Function(s) s(2) <> "")
                    intBoardLayer += 1
                    strLayer(1) = intBoardLayer.ToString
                Next
            Case LayerTable.CAM_Request.OrderLayersByBLayer
                ' The layers with a file name keep their places among themselves, sorted by board layer.
                Dim lstOrdered As List(Of String()) = m_Layers.Where(Function(s) s(2) <> "").OrderBy(Function(s) CInt(s(1))).ToList
                Dim intNext As Integer = 0
                For intIndex As Integer = 0 To 254
                    If m_Layers(intIndex)(2) <> "" Then
                        m_Layers(intIndex) = lstOrdered(intNext)
                        intNext += 1
                    End If
                Next
            Case LayerTable.CAM_Request.CombineByBLayer
                For intIndex As Integer = 0 To 254
                    Dim strLayer() As String = m_Layers(intIndex)
                    If strLayer(2) = "" Then Continue For
                    Dim strFirst() As String = m_Layers.First(Function(s) s(2) <> "" AndAlso s(1) = strLayer(1))
                    If strFirst IsNot strLayer Then
                        For intCount As Integer = 4 To 6
                            strFirst(intCount) = (CInt(strFirst(intCount)) + CInt(strLayer(intCount))).ToString
                        Next
                        m_Layers(intIndex) = EmptyLayer()
                    End If
                Next
            Case LayerTable.CAM_Request.Replicate
                Dim lstIndices As List(Of Integer) = LayerIndices(strFields, 0)
                For Each intIndex As Integer In lstIndices.Skip(1)
                    m_Layers(intIndex) = CType(m_Layers(lstIndices(0)).Clone, String())
                Next
            Case LayerTable.CAM_Request.Path
                Dim intMode As Integer = CInt(strFields(0))
                If intMode < 0 OrElse intMode > 3 Then Throw New FormatException("no path mode " & intMode)
                For Each intIndex As Integer In LayerIndices(strFields, 1)
                    If m_Layers(intIndex)(2) <> "" Then m_Layers(intIndex)(2) = RewritePath(intMode, m_Layers(intIndex)(2))
                Next
            Case LayerTable.CAM_Request.MoveDown
                For Each intIndex As Integer In LayerIndices(strFields, 0).Distinct.OrderByDescending(Function(i) i)
                    If intIndex < 254 Then SwapLayers(intIndex, intIndex + 1)
                Next
            Case LayerTable.CAM_Request.GetFolderInfo
                Return "Current: " & Environment.CurrentDirectory & ControlChars.Cr & "Job: " & JobFolder()
            Case Else
                Throw New NotSupportedException("this host does not answer " & crOp.ToString)
        End Select
        NumberLayers()
        Return "OK"
    End Function

    ''' <summary>
    ''' The 1-based layer numbers from intFirst on, as indices into m_Layers; one that can't be read
    ''' or is out of 1 to 255 throws before the job is touched.
    ''' </summary>
    Private Function LayerIndices(ByVal strFields() As String, ByVal intFirst As Integer) As List(Of Integer)
        Dim lstIndices As New List(Of Integer)
        For intField As Integer = intFirst To strFields.GetUpperBound(0)
            Dim intLayer As Integer = CInt(strFields(intField).Trim)
            If intLayer < 1 OrElse intLayer > 255 Then Throw New FormatException("no layer " & intLayer)
            lstIndices.Add(intLayer - 1)
        Next
        Return lstIndices
    End Function

    ''' <summary>
    ''' Modes: 0 strips the folder, 1 and 2 make the path relative to the current or the job folder,
    ''' 3 puts the file name under the job folder. A relative name is taken from the job folder.
    ''' </summary>
    Private Function RewritePath(ByVal intMode As Integer, ByVal strName As String) As String
        Select Case intMode
            Case 0
                Return Path.GetFileName(strName)
            Case 1, 2
                Dim strFullPath As String = Path.GetFullPath(Path.Combine(JobFolder(), strName))
                Dim strFolder As String = If(intMode = 1, Environment.CurrentDirectory, JobFolder())
                Dim uriFolder As New Uri(strFolder.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar)
                Return Uri.UnescapeDataString(uriFolder.MakeRelativeUri(New Uri(strFullPath)).ToString).Replace("/"c, Path.DirectorySeparatorChar)
            Case Else
                Return Path.Combine(JobFolder(), Path.GetFileName(strName))
        End Select
    End Function

    Private Function JobFolder() As String
        Return Path.GetDirectoryName(m_LayersFile)
    End Function

    Private Function EmptyLayer() As String()
        Return New String() {"0", "0", "", "SIG", "0", "0", "0", "0", "True", "False", "False"}
    End Function

    Private Sub SwapLayers(ByVal intIndex1 As Integer, ByVal intIndex2 As Integer)
        Dim strLayer() As String = m_Layers(intIndex1)
        m_Layers(intIndex1) = m_Layers(intIndex2)
        m_Layers(intIndex2) = strLayer
    End Sub

    ''' <summary>
    ''' Layer numbers stay 1 to 255 in order, whatever moved.
    ''' </summary>
    Private Sub NumberLayers()
        For intIndex As Integer = 0 To 254
            m_Layers(intIndex)(0) = (intIndex + 1).ToString
        Next
    End Sub

    Private Function LayerLines() As IEnumerable(Of String)
        Return m_Layers.Select(Function(s) String.Join(ControlChars.Tab, s))
    End Function
End Module
