' Lets the user pick one of fifteen palette colors and the layers to apply it to. The caller sets
' ColorIndexValues before CurrentColorIndex, because that setter reads the palette. It also sets
' SelectedLayerNumbers, which is shown in the text box as a compact list with ranges. Clicking a
' swatch or its number records NewColorIndex. On OK the text box is parsed back into
' SelectedLayerNumbers, and the dialog closes with DialogResult.OK unless parsing ended with the
' -1 marker. The palette editor can replace the colors, and its restore-defaults request is passed
' on through SetLayersTableProperty_Event.
Imports System.Collections.ObjectModel

Public Class SetLayerColor
#Region "UI Control Declarations"
    ''' <summary>
    ''' Text and caption reused by every validation message box in
    ''' PopulateSelectedLayerCollectionFromTextBox.
    ''' </summary>
    Private strMessage As String = ""
    Private strCaption As String = ""
#End Region

#Region "Variable Declarations"
    ''' <summary>
    ''' Becomes True only when the palette editor closes with OK, so the caller can tell whether to
    ''' save the returned palette.
    ''' </summary>
    Private m_ColorIndexValuesChanged As Boolean = False
    ''' <summary>
    ''' Indexed directly by swatch number 1 to 15, so it needs at least 16 entries;
    ''' SetColorIndexColors never reads entry 0.
    ''' </summary>
    Private m_ColorIndexValues As New Collection(Of Color)
    ''' <summary>
    ''' Stays -1 until the caller sets it; it is also passed to the palette editor as its starting
    ''' selection.
    ''' </summary>
    Private m_CurrentColorIndex As Integer = -1
    ''' <summary>
    ''' Stays -1 until a swatch is clicked, because only SetLabelColors assigns it.
    ''' </summary>
    Private m_NewColorIndex As Integer = -1
    ''' <summary>
    ''' Stored as the caller's own collection object, so sorting and parsing here clear and refill
    ''' that same object.
    ''' </summary>
    Private m_SelectedLayerNumbers As New Collection(Of Integer)
#End Region

#Region "Property Declarations"
    Public ReadOnly Property ColorIndexValuesChanged() As Boolean
        Get
            Return m_ColorIndexValuesChanged
        End Get
    End Property
    Public Property ColorIndexValues() As Collection(Of Color)
        Get
            Return m_ColorIndexValues
        End Get
        Set(ByVal values As Collection(Of Color))
            ' Repaints all fifteen swatches straight away, so the collection must already hold
            ' indexes 1 to 15 when it is assigned.
            m_ColorIndexValues = values
            SetColorIndexColors()
        End Set
    End Property

    Public Property SelectedLayerNumbers() As Collection(Of Integer)
        'Valid Input
        'Single Lyer = 2
        'Two layers = 2, 4
        'Contiguoous layers = 2-4
        'Range and Individual = 2-4, 6
        'Individual and  Range =  4, 6-9
        'All individual = 1, 4, 7
        'Complex example = 1, 3-5, 7, 9-11, 13" -> 1, 3, 4, 5, 7, 9, 10, 11, 13
        Get
            Return m_SelectedLayerNumbers
        End Get
        Set(ByVal values As Collection(Of Integer))
            m_SelectedLayerNumbers = values
            ' GenerateSelectedLayerString sorts the collection in place before building the text,
            ' so after this assignment the caller's collection is in ascending order.
            txtApplyNewColorToLayers.Text = GenerateSelectedLayerString()
        End Set
    End Property
    Public Property CurrentColorIndex() As Integer
        Get
            Return m_CurrentColorIndex
        End Get
        Set(ByVal value As Integer)
            m_CurrentColorIndex = value
            ' Reads the palette at this index, so ColorIndexValues must be set first and the value
            ' must be a valid index. The -1 default would throw.
            lblCurrentColor.BackColor = m_ColorIndexValues(m_CurrentColorIndex)
        End Set
    End Property
    Public Property NewColorIndex() As Integer
        Get
            Return m_NewColorIndex
        End Get
        Set(ByVal value As Integer)
            m_NewColorIndex = value
        End Set
    End Property
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Wires every swatch and every number label to one shared handler. Because the handler parses
    ''' the suffix after the underscore, lbl_7 and lblColorIndex_7 both select swatch 7.
    ''' </summary>
    Private Sub AddEventHandlers()
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnCancel.Click, AddressOf btnButton_Click
        AddHandler btnEditColorIndexValues.Click, AddressOf btnButton_Click

        AddHandler lbl_1.Click, AddressOf lblLabel_Click
        AddHandler lbl_2.Click, AddressOf lblLabel_Click
        AddHandler lbl_3.Click, AddressOf lblLabel_Click
        AddHandler lbl_4.Click, AddressOf lblLabel_Click
        AddHandler lbl_5.Click, AddressOf lblLabel_Click
        AddHandler lbl_6.Click, AddressOf lblLabel_Click
        AddHandler lbl_7.Click, AddressOf lblLabel_Click
        AddHandler lbl_8.Click, AddressOf lblLabel_Click
        AddHandler lbl_9.Click, AddressOf lblLabel_Click
        AddHandler lbl_10.Click, AddressOf lblLabel_Click
        AddHandler lbl_11.Click, AddressOf lblLabel_Click
        AddHandler lbl_12.Click, AddressOf lblLabel_Click
        AddHandler lbl_13.Click, AddressOf lblLabel_Click
        AddHandler lbl_14.Click, AddressOf lblLabel_Click
        AddHandler lbl_15.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_1.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_2.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_3.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_4.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_5.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_6.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_7.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_8.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_9.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_10.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_11.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_12.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_13.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_14.Click, AddressOf lblLabel_Click
        AddHandler lblColorIndex_15.Click, AddressOf lblLabel_Click
        AddHandler txtApplyNewColorToLayers.Enter, AddressOf txtTextBox_Enter
        AddHandler txtApplyNewColorToLayers.Click, AddressOf txtTextBox_Click
    End Sub
    ''' <summary>
    ''' Chooses the action by control name, so renaming btnOK, btnCancel or btnEditColorIndexValues
    ''' in the designer silently disables its case.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As Object, _
                                ByVal ea As EventArgs)


        Dim btnTouched As Button
        btnTouched = CType(sender, Button)
        Select Case btnTouched.Name
            Case "btnOK"
                ' If validation fails, a message has already been shown and the dialog stays open
                ' so the user can correct the text.
                If SaveChangesAndExit() = "OK" Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Case "btnCancel"
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Case "btnEditColorIndexValues"
                ' The editor gets the current palette and selection. The palette is taken back
                ' only on OK, and a cancelled edit leaves m_ColorIndexValues and the changed flag
                ' untouched.
                Dim frmEditColorIndexValues As New EditColorIndexValues
                ' Needed so that the editor's restore-defaults button can reach the owner of this
                ' dialog through SetLayerTableProperty_EventRaised_From_EditColorIndexValues.
                AddHandler frmEditColorIndexValues.SetLayersTableProperty_Event, AddressOf SetLayerTableProperty_EventRaised_From_EditColorIndexValues
                frmEditColorIndexValues.ColorIndexValues = m_ColorIndexValues
                frmEditColorIndexValues.SelectedIndex = m_CurrentColorIndex
                Dim result As DialogResult = frmEditColorIndexValues.ShowDialog
                If result = Windows.Forms.DialogResult.OK Then
                    ' The editor's collection replaces the palette reference, then the swatches
                    ' are repainted from it.
                    m_ColorIndexValues = frmEditColorIndexValues.ColorIndexValues
                    SetColorIndexColors()
                    m_ColorIndexValuesChanged = True
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here once its values have been read.
                frmEditColorIndexValues.Dispose()
        End Select


    End Sub
    Private Sub lblLabel_Click(ByVal sender As Object, _
                                   ByVal ea As EventArgs)
        Dim lblTouched As Label
        lblTouched = CType(sender, Label)
        ' Everything after the first underscore identifies the swatch, for example
        ' "lblColorIndex_12" gives "12". Option Strict being off lets the string convert to
        ' Integer implicitly.
        Dim lblArray() As String = (lblTouched.Name.Split("_"c))
        Dim lblIndex As Integer = lblArray(1).Trim
        SetLabelColors(lblIndex)
    End Sub
    ''' <summary>
    ''' Selecting all on entry and on click means typing replaces the generated layer list instead
    ''' of appending to it.
    ''' </summary>
    Private Sub txtTextBox_Enter(ByVal sender As Object, _
                               ByVal ea As EventArgs)
        Dim txtTextBoxTouched As TextBox
        txtTextBoxTouched = CType(sender, TextBox)
        Select Case txtTextBoxTouched.Name
            Case "txtApplyNewColorToLayers"
                txtTextBoxTouched.SelectAll()
                txtTextBoxTouched.Focus()
        End Select
    End Sub

    Private Sub txtTextBox_Click(ByVal sender As Object, _
                                  ByVal ea As EventArgs)
        Dim txtTextBoxTouched As TextBox
        txtTextBoxTouched = CType(sender, TextBox)
        Select Case txtTextBoxTouched.Name
            Case "txtApplyNewColorToLayers"
                txtTextBoxTouched.SelectAll()
                txtTextBoxTouched.Focus()
        End Select
    End Sub
#End Region

#Region "Form Load Handlers"
    Private Sub SetLayerColor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddEventHandlers()
        ' The "Not Set" text is the marker PopulateSelectedLayerCollectionFromTextBox checks to
        ' refuse OK before a swatch is chosen. SetLabelColors clears it.
        lblNewColor.BackColor = System.Drawing.Color.White
        lblNewColor.Text = "Not Set"
    End Sub
#End Region

#Region "Helper Functions"
    ''' <summary>
    ''' Sorts m_SelectedLayerNumbers in place, then renders the zero-based numbers as one-based
    ''' text, joining consecutive runs of three or more with a hyphen. For example, 0,2,3,4,6
    ''' becomes "1,3-5,7".
    ''' </summary>
    Private Function GenerateSelectedLayerString() As String

        Dim strGenerateSelectedLayerString As String = ""
        Dim strTemp As String = ""
        Dim layerNumberTemp As Integer
        ' 1000 is used as a sentinel in LayerNumberLast and LayerNumberSecondLast, meaning no
        ' earlier member of the current run has been seen.
        Dim LayerNumber As Integer = 1000
        Dim LayerNumberLast As Integer = 1000
        Dim LayerNumberSecondLast As Integer = 1000

        ' An empty collection gives an empty text box rather than an error.
        If m_SelectedLayerNumbers.Count = 0 Then
            Return strGenerateSelectedLayerString
        End If
        'Add leading zeros to numbers < 100. That required for a proper sort. "10" sorts before "2". Prepending all the numbers <10 "002" makes the sort result correctly
        Dim arrSortLayerNumbers(m_SelectedLayerNumbers.Count - 1) As String
        ' With the zero padding, the string sort gives numeric order for values 0 to 999.
        For i = 0 To (m_SelectedLayerNumbers.Count - 1)
            layerNumberTemp = m_SelectedLayerNumbers(i)
            If layerNumberTemp < 10 Then
                strTemp = "00" & layerNumberTemp.ToString
            ElseIf layerNumberTemp < 100 Then
                strTemp = "0" & layerNumberTemp.ToString
            Else
                strTemp = layerNumberTemp.ToString
            End If
            arrSortLayerNumbers(i) = strTemp
        Next

        'Sort the layer numbers.
        System.Array.Sort(arrSortLayerNumbers)

        'Put them back into the collections object
        m_SelectedLayerNumbers.Clear()
        ' Parsing the padded strings back with CInt drops the leading zeros, so the collection
        ' ends up holding the same numbers in ascending order.
        For i = 0 To (arrSortLayerNumbers.GetUpperBound(0))
            m_SelectedLayerNumbers.Add(CInt(arrSortLayerNumbers(i)))
        Next

        'Generate a string for the Label Text property that contains the laeyer numbers. Range and sequence representations should be present.
        'Require at least one layer number in the string.
        If m_SelectedLayerNumbers.Count = 1 Then
            layerNumberTemp = m_SelectedLayerNumbers(0) + 1     'Add 1 to go from 0 based count to 1 based layer numbers
            strGenerateSelectedLayerString = layerNumberTemp.ToString
            Return strGenerateSelectedLayerString
        End If

        ' With exactly two numbers they are always joined by a comma, even when adjacent, so 3 and
        ' 4 become "4,5".
        If m_SelectedLayerNumbers.Count = 2 Then
            layerNumberTemp = m_SelectedLayerNumbers(0) + 1     'Add 1 to go from 0 based count to 1 based layer numbers
            strGenerateSelectedLayerString = layerNumberTemp.ToString + _
                                             "," + _
                                             (m_SelectedLayerNumbers(1) + 1).ToString
            Return strGenerateSelectedLayerString
        End If

        ' Walks the sorted list. A hyphenated end is written only when a gap or the last element
        ' shows a run has closed, and the run has at least three members, which is detected by
        ' LayerNumberSecondLast no longer being the sentinel.
        For i = 0 To (m_SelectedLayerNumbers.Count - 1)

            Select Case i
                Case 0
                    'Initialize variables at start of string generation.
                    strGenerateSelectedLayerString = (m_SelectedLayerNumbers(i) + 1).ToString
                    LayerNumber = m_SelectedLayerNumbers(i)
                ' Always checked after Case 0. The two-or-fewer cases returned earlier, so the
                ' last index is at least 2 and never equals 0 here.
                Case m_SelectedLayerNumbers.Count - 1
                    LayerNumberSecondLast = LayerNumberLast
                    LayerNumberLast = LayerNumber
                    LayerNumber = m_SelectedLayerNumbers(i)
                    ' A gap before the last number: close any open run with its end, then append
                    ' the last number alone. For example, 2,3,4 then 6 appends "-5,7".
                    If LayerNumber - LayerNumberLast > 1 Then
                        If LayerNumberSecondLast <> 1000 Then
                            strGenerateSelectedLayerString += "-" + (LayerNumberLast + 1).ToString + _
                                                            "," + _
                                                            (LayerNumber + 1).ToString
                        Else
                            strGenerateSelectedLayerString += "," + _
                                                            (LayerNumber + 1).ToString
                        End If
                    Else
                        ' Contiguous to the end. If the run has three or more members, only its
                        ' end is appended, so 0,1,2 gives "1-3". A two-member tail such as 2,3
                        ' appends ",4" instead, giving "…,3,4".
                        If LayerNumberSecondLast <> 1000 Then
                            strGenerateSelectedLayerString += "-" + (LayerNumber + 1).ToString
                        Else
                            strGenerateSelectedLayerString += "," + _
                                                            (LayerNumber + 1).ToString
                        End If
                    End If
                ' Middle elements write nothing while the run continues. Text appears only when a
                ' gap ends the current run.
                Case Else
                    LayerNumberSecondLast = LayerNumberLast
                    LayerNumberLast = LayerNumber
                    LayerNumber = m_SelectedLayerNumbers(i)
                    If LayerNumber - LayerNumberLast > 1 Then
                        If LayerNumberSecondLast <> 1000 Then
                            strGenerateSelectedLayerString += "-" + (LayerNumberLast + 1).ToString + _
                                                            "," + _
                                                            (LayerNumber + 1).ToString
                        Else
                            strGenerateSelectedLayerString += "," + _
                                                            (LayerNumber + 1).ToString
                        End If
                        'Must reinitialize the last and second last layer numbers at the start of each new chain.
                        LayerNumberLast = 1000
                        LayerNumberSecondLast = 1000
                    End If
            End Select
        Next

        Return (strGenerateSelectedLayerString)

    End Function
    ''' <summary>
    ''' Parses the text box into m_SelectedLayerNumbers. Numbers are added exactly as typed, and
    ''' ranges are expanded inclusively. Every failure shows a message, appends -1 and returns, so
    ''' SaveChangesAndExit can test the last element.
    ''' </summary>
    Private Function PopulateSelectedLayerCollectionFromTextBox() As Collection(Of Integer)
        '2 - Layer number
        '2-18 - range
        '2, 4, 6-9, 12, 15-17, 31

        If m_SelectedLayerNumbers.Count <> 0 Then
            ' Clears the same collection object the caller passed in, so earlier contents are lost
            ' even when validation fails.
            m_SelectedLayerNumbers.Clear()
        End If

        Dim strLayerTextBoxContent As String = ""

        Dim arrLayersFromTextBox() As String       'Holds the comma delimited values between a pair of , .
        Dim intLastIndexInArray As Integer


        'Must have Layer Numbers to be applied to
        If txtApplyNewColorToLayers.TextLength = 0 Then
            ' Blank input is rejected first, before the color and character checks.
            strMessage = _
                "The ""Apply Color to New Layer(s):"" text box" & vbNewLine & _
                "cannot be blank."
            strCaption = "No Layers Specified"
            MessageBox.Show(strMessage, strCaption, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The -1 marker is the only failure signal returned; the reason has already been shown
            ' to the user.
            m_SelectedLayerNumbers.Add(-1)
            Return m_SelectedLayerNumbers
        End If

        'New Color must not be white
        If lblNewColor.Text = "Not Set" Then
            ' Relies on the text "Not Set" set in Load. Any swatch click clears it, so this checks
            ' whether a color was chosen, not whether the color is white.
            strMessage = _
                "You must select a new color." & vbNewLine & vbNewLine & _
                "Please click on one of the 15" & vbNewLine & _
                "available colors."
            strCaption = "New Color Not Set"
            MessageBox.Show(strMessage, strCaption, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            m_SelectedLayerNumbers.Add(-1)
            Return m_SelectedLayerNumbers
        End If

        'Validate that only legal characters have been entered.
        strLayerTextBoxContent = txtApplyNewColorToLayers.Text
        ' Allows only digits, commas, hyphens and spaces, and reports the first bad character's
        ' one-based position. Char.IsNumber also accepts non-ASCII numeric characters, which CInt
        ' may later reject.
        Dim chrInputSelectionTextArray() As Char = strLayerTextBoxContent.ToCharArray
        For i = 0 To (chrInputSelectionTextArray.GetUpperBound(0))
            If Not Char.IsNumber(chrInputSelectionTextArray(i)) AndAlso _
                chrInputSelectionTextArray(i) <> CChar(",") AndAlso _
                chrInputSelectionTextArray(i) <> CChar("-") AndAlso _
                chrInputSelectionTextArray(i) <> CChar(" ") Then
                strMessage = _
                    "Invalid character found at position " & _
                        (i + 1).ToString & " in" & vbNewLine & _
                    """Apply Color to New Layer(s):"" text box." & vbNewLine & vbNewLine & _
                    "Illegal character is """ & chrInputSelectionTextArray(i) & """."
                strCaption = "Illegal Character"
                MessageBox.Show(strMessage, strCaption, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                m_SelectedLayerNumbers.Add(-1)
                Return m_SelectedLayerNumbers
            End If
        Next

        Dim rangeFirstValue = -1
        If strLayerTextBoxContent <> "" Then
            ' Empty pieces such as the middle of "2,,3" fail both conversions below and end in the
            ' range error message.
            arrLayersFromTextBox = strLayerTextBoxContent.Split(","c)         'Creates  array each of whose elements conatains either or both:
            '1. individual layer numbers, 2. Ranges of layer numbers.
            intLastIndexInArray = arrLayersFromTextBox.GetUpperBound(0)

            Dim strTemp As String
            Dim intTemp As Integer
            Dim iTemp As Integer
            For i = 0 To intLastIndexInArray
                ' CInt is tried first, so a plain number such as "12" is added directly. A throw
                ' routes the piece to range parsing. A leading hyphen such as "-5" converts as a
                ' negative number rather than a range.
                strTemp = arrLayersFromTextBox(i).Trim
                Try
                    'Individual layer number case processed below
                    intTemp = CInt(strTemp)
                    'Collect into collection the layernumber(s)
                    m_SelectedLayerNumbers.Add(intTemp)
                Catch ex As Exception
                    'Layer Range Case
                    'AN EXCEPTION MEANS THAT THIS IS A RANGE SPECIFIED
                    Try
                        ' Only the first two parts are used, so "2-4-6" expands as 2 to 4. A piece
                        ' with no hyphen makes arrLayerRange(1) throw and ends in the error
                        ' message.
                        Dim arrLayerRange() As String = strTemp.Split(CChar("-"))
                        rangeFirstValue = CInt(arrLayerRange(0).Trim)
                        Dim rangeSecondValue As Integer = CInt(arrLayerRange(1).Trim)
                        ' A reversed range such as "5-3" runs zero times and adds nothing, and no
                        ' error is raised.
                        For iTemp = rangeFirstValue To rangeSecondValue
                            'Add the layer numbers embedded in the range to the list 
                            m_SelectedLayerNumbers.Add(iTemp)
                        Next iTemp
                    Catch exLyrRange As Exception
                        ' Shows the framework exception text rather than a custom message, then
                        ' marks failure. Numbers added from earlier pieces stay in the collection
                        ' ahead of the -1.
                        MessageBox.Show(exLyrRange.Message)
                        m_SelectedLayerNumbers.Add(-1)
                        Return m_SelectedLayerNumbers
                    End Try
                End Try
            Next
        Else
            m_SelectedLayerNumbers.Add(-1)
        End If
        Return m_SelectedLayerNumbers
    End Function
    ''' <summary>
    ''' This returns "OK" or "Error", and only the last element is checked for -1. Text of only
    ''' reversed ranges, such as "5-3", adds no layer and returns "OK" with an empty collection.
    ''' </summary>
    Private Function SaveChangesAndExit() As String
        Dim strStatus As String = "OK"                  'Ret Value: "OK", "Error"

        ' Reassigns the field to the same collection object it already holds, now refilled from
        ' the text box.
        m_SelectedLayerNumbers = PopulateSelectedLayerCollectionFromTextBox()
        If m_SelectedLayerNumbers.Count <> 0 AndAlso m_SelectedLayerNumbers(m_SelectedLayerNumbers.Count - 1) = -1 Then
            Return "Error"
        End If

        Return strStatus
    End Function

    ''' <summary>
    ''' Maps each swatch label to the palette entry with the same number, so swatch N always shows
    ''' m_ColorIndexValues(N).
    ''' </summary>
    Private Sub SetColorIndexColors()
        lblColorIndex_1.BackColor = m_ColorIndexValues(1)
        lblColorIndex_2.BackColor = m_ColorIndexValues(2)
        lblColorIndex_3.BackColor = m_ColorIndexValues(3)
        lblColorIndex_4.BackColor = m_ColorIndexValues(4)
        lblColorIndex_5.BackColor = m_ColorIndexValues(5)
        lblColorIndex_6.BackColor = m_ColorIndexValues(6)
        lblColorIndex_7.BackColor = m_ColorIndexValues(7)
        lblColorIndex_8.BackColor = m_ColorIndexValues(8)
        lblColorIndex_9.BackColor = m_ColorIndexValues(9)
        lblColorIndex_10.BackColor = m_ColorIndexValues(10)
        lblColorIndex_11.BackColor = m_ColorIndexValues(11)
        lblColorIndex_12.BackColor = m_ColorIndexValues(12)
        lblColorIndex_13.BackColor = m_ColorIndexValues(13)
        lblColorIndex_14.BackColor = m_ColorIndexValues(14)
        lblColorIndex_15.BackColor = m_ColorIndexValues(15)
    End Sub
    ''' <summary>
    ''' Highlights the number label for the chosen swatch, restores all the others, copies the
    ''' swatch color into lblNewColor and records the index as NewColorIndex.
    ''' </summary>
    Private Sub SetLabelColors(ByVal intSelectedLabelIndex As Integer)
        Dim lbl As Label
        For Each ctrl As Control In grpColorIndexValues.Controls
            ' Only labels inside grpColorIndexValues are considered. Of those, only the lbl_N
            ' number labels are restyled, and the lblColorIndex_N swatches keep their palette
            ' colors.
            If ctrl.GetType.Name = "Label" Then
                lbl = CType(ctrl, Label)
                If lbl.Name.Substring(0, 4) = "lbl_" Then
                    If CType(lbl.Name.Split("_"c)(1).Trim, Integer) = intSelectedLabelIndex Then
                        lbl.BackColor = Color.MidnightBlue
                        lbl.ForeColor = Color.Yellow
                        ' Runs only for the matching label, so lblNewColor and m_NewColorIndex
                        ' change once per click.
                        lblNewColor.BackColor = m_ColorIndexValues(intSelectedLabelIndex)
                        m_NewColorIndex = intSelectedLabelIndex
                        lblNewColor.Text = ""
                    Else
                        lbl.BackColor = SystemColors.Control
                        lbl.ForeColor = Color.Black
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Handles requests raised by the palette editor. Restoring defaults is relayed outward,
    ''' because this form does not hold the default palette.
    ''' </summary>
    Private Sub SetLayerTableProperty_EventRaised_From_EditColorIndexValues(ByVal sender As Object, _
                                                           ByVal e As EditColorIndexValues.SetLayersTableProperty_EventArgs)


        Dim strPropToSet As String = e.PropertyToSet

        Select Case strPropToSet
            ' RaiseEvent runs subscribers synchronously, so any palette a subscriber assigns
            ' through ColorIndexValues is in place before it is pushed back to the editor. That
            ' assignment also repaints this form's swatches.
            Case "RestoreDefaultColorIndexValues"
                Dim frmEditColorIndexValues As EditColorIndexValues
                frmEditColorIndexValues = CType(sender, EditColorIndexValues)
                'Restore the hardcoded color index array to the default values
                SetLayersTableProperty("RestoreDefaultColorIndexValues", "")
                'Restore frmSetColor's array to the hardcoded default values
                frmEditColorIndexValues.ColorIndexValues = m_ColorIndexValues
            Case Else
                ' Any other request name is reported in a message box and otherwise ignored.
                MessageBox.Show("Additional cases need to be handled in MainForm; SetGCProperty_EventRaised_From_EditColorIndexValues;", "Alert to programmer!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub
#End Region

#Region "Custom Events"
    'Define the event arg class
    Public Class SetLayersTableProperty_EventArgs
        Inherits System.ComponentModel.CancelEventArgs
        ''' <summary>
        ''' The name of the setting the owner should change, for example
        ''' "RestoreDefaultColorIndexValues".
        ''' </summary>
        Private m_PropertyToSet As String
        Private m_PropertyValue As String
        ''' <summary>
        ''' Both values are fixed at construction and exposed read-only. Because the class inherits
        ''' CancelEventArgs, subscribers also get a Cancel flag, which nothing here reads.
        ''' </summary>
        Sub New(ByVal PropertyToSet As String, ByVal PropertyValue As String)
            m_PropertyToSet = PropertyToSet
            m_PropertyValue = PropertyValue
        End Sub
        ReadOnly Property PropertyToSet() As String
            Get
                Return m_PropertyToSet
            End Get
        End Property
        ReadOnly Property PropertyValue() As String
            Get
                Return m_PropertyValue
            End Get
        End Property
    End Class

    'Define the event handler delegate
    Public Delegate Sub SetLayersTableProperty_EventHandler(ByVal sender As Object, ByVal e As SetLayersTableProperty_EventArgs)

    'Define Events
    Public Event SetLayersTableProperty_Event As SetLayersTableProperty_EventHandler

    'Define the Event procedure
    Public Sub SetLayersTableProperty(ByVal PropertyToSet As String, ByVal PropertyValue As String)
        ' The sender is this dialog, so a subscriber can cast it back to SetLayerColor, for
        ' example to assign ColorIndexValues.
        RaiseEvent SetLayersTableProperty_Event(Me, New SetLayersTableProperty_EventArgs(PropertyToSet, PropertyValue))
    End Sub
#End Region

End Class
