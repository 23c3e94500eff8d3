''' <summary>
''' Lets the user type layer numbers as single values, hyphenated ranges or comma-separated mixes,
''' and turns that text into a comma-joined list of integers. Load wires the handlers: keystrokes
''' are filtered, OK is enabled only while the box holds text, and either button sets DialogResult
''' and closes the form. Callers then read LayerString, which re-parses the box on every read and
''' returns "Error" after showing a message box if any part fails to convert.
''' </summary>
Public Class GetLayerNumbers
    Private m_LayerString As String = ""

    Friend ReadOnly Property LayerString() As String
        Get
            ' Each read re-parses the text box, so reading the property twice after a bad entry
            ' shows the error box twice; the field only keeps the latest result.
            m_LayerString = GetLayerStringFromTextBox()
            Return m_LayerString
        End Get
    End Property

    Private Sub AddEventHandlers()
        AddHandler btnOK.Click, AddressOf Me.btnButton_Click
        AddHandler btnCancel.Click, AddressOf Me.btnButton_Click
        AddHandler txtLayers.KeyPress, AddressOf Me.txtTB_KeyPress
        AddHandler txtLayers.Enter, AddressOf Me.txtTextBox_Enter
        AddHandler txtLayers.TextChanged, AddressOf Me.DetermineButtonEnableStatus
    End Sub

    ''' <summary>
    ''' Both buttons share this handler and are told apart by their Name strings, so renaming either
    ''' control stops it from closing the dialog.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As Object, ByVal ea As EventArgs)
        Dim buName As String
        buName = DirectCast(sender, Button).Name

        Select Case buName
            Case "btnOK"
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Case "btnCancel"
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' Selecting the existing text on entry makes the next keystroke replace it instead of
    ''' appending to it.
    ''' </summary>
    Private Sub txtTextBox_Enter(ByVal sender As Object, ByVal ea As EventArgs)
        Dim newTB As TextBox = DirectCast(sender, TextBox)
        Select Case newTB.Name
            Case "txtLayers"
                If newTB.TextLength <> 0 Then
                    newTB.SelectAll()
                    newTB.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Digits, control keys, hyphens and commas pass; any other key beeps and is swallowed. Pasted
    ''' text skips this filter, so the parser still has to trim spaces and report bad characters.
    ''' </summary>
    Private Sub txtTB_KeyPress(ByVal sender As Object, ByVal kea As KeyPressEventArgs)
        If (Char.IsNumber(kea.KeyChar) = False) AndAlso (Char.IsControl(kea.KeyChar) = False) AndAlso (kea.KeyChar <> "-") Then

            If (kea.KeyChar <> ",") AndAlso (kea.KeyChar <> CChar(vbCrLf)) Then
                Beep()
                kea.Handled = True
            End If
        End If
    End Sub

    Private Sub GetLayerNumbers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddEventHandlers()
    End Sub

    ''' <summary>
    ''' Clearing the box disables OK, so an empty entry can't be confirmed.
    ''' </summary>
    Private Sub DetermineButtonEnableStatus()
        btnOK.Enabled = False
        If txtLayers.TextLength <> 0 Then
            btnOK.Enabled = True
        End If
    End Sub

    Private Function GetLayerStringFromTextBox() As String
        If txtLayers.TextLength = 0 Then
            Return "Error"
        End If

        Dim LayerString As String = ""
        Dim ArrayItem As String = ""
        Dim iStart As Integer = -1

        ' Example: "1, 3-5" gives "1,3,4,5"; single values after the first are joined with ", "
        ' but range members with ",", so "3-5, 7" gives "3,4,5, 7".
        If txtLayers.Text.Contains(",") = True Then
            Dim ary() As String = txtLayers.Text.Split(","c)

            For i As Integer = 0 To ary.GetUpperBound(0)
                ArrayItem = ary(i).Trim
                If ArrayItem.Contains("-") = True Then
                    ' Only the first two pieces are used, so "2-4-9" means 2 to 4; "3-" or "-3"
                    ' leaves an empty side that CInt rejects, so negative numbers can't be
                    ' entered.
                    Dim ary2() As String = ArrayItem.Split("-"c)

                    Try
                        iStart = CInt(ary2(0).Trim)
                        Dim iEnd As Integer = CInt(ary2(1).Trim)
                        ' A high-to-low range such as "5-3" runs zero times and adds nothing, so
                        ' an entry made only of such ranges returns an empty string, not "Error".
                        For itemIndex As Integer = iStart To iEnd
                            If LayerString = "" Then
                                LayerString = itemIndex.ToString
                            Else
                                LayerString += "," & itemIndex.ToString
                            End If
                        Next

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Get Layer Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return "Error"
                    End Try


                Else '.....not a range of values
                    Try
                        ' An empty item, as in "1,,2" or a trailing comma, fails CInt and returns
                        ' "Error".
                        Dim LayerNum As Integer = (CInt(ArrayItem.Trim))
                        If LayerString = "" Then
                            LayerString = LayerNum.ToString
                        Else
                            LayerString += ", " & LayerNum.ToString
                        End If

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Get Layer Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return "Error"
                    End Try

                End If
            Next

        Else '... no comma / either a range or just a single value
            If txtLayers.Text.Contains("-") = True Then 'a range and no comma
                ArrayItem = txtLayers.Text
                Dim ary2() As String = ArrayItem.Split("-"c)
                Try

                    iStart = CInt(ary2(0).Trim)
                    Dim iEnd As Integer = CInt(ary2(1).Trim)
                    For itemIndex As Integer = iStart To iEnd
                        If LayerString = "" Then
                            LayerString = itemIndex.ToString
                        Else
                            LayerString += "," & itemIndex.ToString
                        End If
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Get Layer Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return "Error"
                End Try

            Else '... no comma and no - / (single item)
                Try
                    ArrayItem = txtLayers.Text
                    ' Leading and trailing spaces are trimmed, so " 7 " gives "7".
                    Dim LayerNum As Integer = (CInt(ArrayItem.Trim))
                    If LayerString = "" Then
                        LayerString = LayerNum.ToString
                    Else
                        LayerString += ", " & LayerNum.ToString
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Get Layer Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return "Error"
                End Try

            End If

        End If

        GetLayerStringFromTextBox = LayerString
    End Function

End Class
