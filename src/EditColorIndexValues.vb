' A modal form that edits a palette of sixteen color indexes. The host assigns ColorIndexValues,
' which copies the list and paints the sixteen swatch labels, then shows the form. Each Change
' button records its index, opens the color picker, rejects a color another index already holds,
' and writes the choice into the copy before repainting. OK and Cancel only set DialogResult and
' close, so the host reads ColorIndexValues afterwards. Restore Defaults only raises
' SetLayersTableProperty_Event, and the swatches change only if a handler assigns ColorIndexValues
' again.
Imports System.Windows.Forms

Public Class EditColorIndexValues

	Private strMessage As String = ""
	Private strCaption As String = ""

	''' This class is just a dialog. It is the responsibility of the host to
	''' only show this dialog when the LayersTable is in a valid,
	''' non-active view (such as Model, or Paper layout).
	''' Therefore, it's safe to assume that errors will never occur,
	''' so I won't bother myself with error handlers for the following properties.

	Private m_SelectedIndex As Integer = -1

	''' <summary>
	''' Stays -1 until a Change button is clicked. The click handler then sets it from the button's
	''' name, and GetNewColor and IsColorUnique read it as the slot being edited.
	''' </summary>
	Public Property SelectedIndex() As Integer
		Get
			Return m_SelectedIndex
		End Get
		Set(ByVal value As Integer)
			m_SelectedIndex = value
		End Set
	End Property


	''' <summary>
	''' Starts empty, so any Change click before the host assigns a palette throws inside the
	''' handler's Try and only shows the exception message.
	''' </summary>
	Private m_ColorIndexValues As New Collections.ObjectModel.Collection(Of Drawing.Color)
	Public Property ColorIndexValues() As Collections.ObjectModel.Collection(Of Drawing.Color)
		Get
			Return m_ColorIndexValues
		End Get
		Set(ByVal value As Collections.ObjectModel.Collection(Of Drawing.Color))
			' A copy is kept, so Change edits reach the owner only through this getter. Assigning
			' redraws the swatches at once.
			m_ColorIndexValues = New Collections.ObjectModel.Collection(Of Drawing.Color)(New Collections.Generic.List(Of Drawing.Color)(value))
			' The value must hold at least sixteen colors, or this call throws. Entries past index
			' 15 are kept but never shown.
			SetColorIndexColors()
		End Set
	End Property
	
	
	
#Region "Form Control Region"
	
	''' <summary>
	''' Called from Load. Every button shares one handler, which tells them apart by their Name
	''' property, so renaming a button in the designer silently drops its case.
	''' </summary>
	Private Sub AddEventHandlers()
		AddHandler btnOK.Click, AddressOf btnButton_Click
		AddHandler btnCancel.Click, AddressOf btnButton_Click
		AddHandler btnRestoreDefaults.Click, AddressOf btnButton_Click
		AddHandler btnChange_0.Click, AddressOf btnButton_Click
		AddHandler btnChange_1.Click, AddressOf btnButton_Click
		AddHandler btnChange_2.Click, AddressOf btnButton_Click
		AddHandler btnChange_3.Click, AddressOf btnButton_Click
		AddHandler btnChange_4.Click, AddressOf btnButton_Click
		AddHandler btnChange_5.Click, AddressOf btnButton_Click
		AddHandler btnChange_6.Click, AddressOf btnButton_Click
		AddHandler btnChange_7.Click, AddressOf btnButton_Click
		AddHandler btnChange_8.Click, AddressOf btnButton_Click
		AddHandler btnChange_9.Click, AddressOf btnButton_Click
		AddHandler btnChange_10.Click, AddressOf btnButton_Click
		AddHandler btnChange_11.Click, AddressOf btnButton_Click
		AddHandler btnChange_12.Click, AddressOf btnButton_Click
		AddHandler btnChange_13.Click, AddressOf btnButton_Click
		AddHandler btnChange_14.Click, AddressOf btnButton_Click
		AddHandler btnChange_15.Click, AddressOf btnButton_Click
	End Sub
	
	
	Private Sub btnButton_Click(sender As Object, ea As EventArgs)
		Dim ButtonClicked = DirectCast(sender, Button)
		Dim ButtonName = ButtonClicked.Name
		' A name that matches no case, such as one added to AddEventHandlers but not listed here,
		' is ignored.
		Select Case ButtonName
			Case "btnOK"
				DialogResult = DialogResult.OK
				Call Me.Close()
			Case "btnCancel"
				DialogResult = DialogResult.Cancel
				Call Me.Close()
			Case "btnRestoreDefaults"
				' This passes an empty value and leaves the form's own copy alone.
				SetLayersTableProperty("RestoreDefaultColorIndexValues", "")
			Case "btnChange_0", "btnChange_1", "btnChange_2", _
				"btnChange_3", "btnChange_4", "btnChange_5", _
				"btnChange_6", "btnChange_7", "btnChange_8", _
				 "btnChange_9", "btnChange_10", "btnChange_11", _
				 "btnChange_12", "btnChange_13", "btnChange_14", _
				 "btnChange_15"
				' For example, "btnChange_12" splits into {"btnChange", "12"}, so slot 12 is
				' edited.
				Dim btnSelector() As String = ButtonClicked.Name.Split("_"c)
				Try
					m_SelectedIndex = CInt(btnSelector(1).Trim)
					Dim NewColor = GetNewColor()
					' Leaves the slot unchanged on a clash. If the picker is cancelled,
					' GetNewColor returns the slot's current color, which passes this check
					' because the slot itself is skipped, and the write below is a no-op.
					If Not IsColorUnique(NewColor) Then Exit Sub
					' This writes into the form's copy of the palette, so Cancel on this form
					' leaves the host's collection as it was.
					m_ColorIndexValues.Item(m_SelectedIndex) = NewColor  'we only put the new color value into the ColorIndexValues
					'collection. Actually changing the color index is for another part of the program (the host app) to do.
					SetColorIndexColors()
				Catch Ex As Exception
					' An out-of-range index from a short palette ends up here.
					MessageBox.Show(Ex.Message)
				End Try
		End Select
	End Sub
	
	
#End Region


#Region "Form Load Code Region"
	Private Sub EditColorIndexValues_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		AddEventHandlers()
		' Keeps the picker from offering every available color in its basic color set.
		clrDialog.AnyColor = False
	End Sub
#End Region


#Region "Color Dialog Region"
	Private Function GetNewColor() As Drawing.Color
		
		
		' Preselects the slot's current color so the picker opens on it.
		clrDialog.Color = m_ColorIndexValues.Item(m_SelectedIndex)
		
		Dim dr = clrDialog.ShowDialog()
		If dr = DialogResult.OK Then  
			Return clrDialog.Color
		Else
			Return m_ColorIndexValues.Item(m_SelectedIndex) 	  'the user clicked Cancel, so just return the input value
		End If
		
		
	End Function
#End Region


#Region "Color Index Unique Check Region"
	Private Function IsColorUnique(C As Drawing.Color) As Boolean
		Dim isUnique As Boolean = True
		Dim AlreadyExistsIndex As Integer = -1
		Dim ColorIndexColor As Drawing.Color
		For i = 0 To m_ColorIndexValues.Count - 1
			ColorIndexColor = m_ColorIndexValues.Item(i)
			' Comparing A, R, G and B rather than Color equality makes a named color and the same
			' ARGB value count as the same color, for example Color.Red and FromArgb(255, 255, 0,
			' 0).
			If i <> m_SelectedIndex AndAlso _
				ColorIndexColor.A = C.A AndAlso _
				ColorIndexColor.R = C.R AndAlso _
				ColorIndexColor.G = C.G AndAlso _
				ColorIndexColor.B = C.B Then
				isUnique = False
				AlreadyExistsIndex = i
				strMessage = "The color you've selected is" & ControlChars.NewLine
				strMessage &= "already mapped to color index " & AlreadyExistsIndex.ToString & "." & ControlChars.NewLine & ControlChars.NewLine
				strMessage &= "Each color index must be unique." & ControlChars.NewLine & ControlChars.NewLine
				strMessage &= "Please choose another color."
				strCaption = "Color Not Unique"
				MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
				' Stops at the first clash, so the message names the lowest index that already
				' holds the color.
				Return isUnique
			End If
		Next
		
		Return isUnique
	End Function
#End Region


#Region "Color Index Color Set Region"
	''' <summary>
	''' Reads exactly indexes 0 to 15, one fixed label each.
	''' </summary>
	Private Sub SetColorIndexColors()
		lblColorIndex_0.BackColor = m_ColorIndexValues.Item(0)
		lblColorIndex_1.BackColor = m_ColorIndexValues.Item(1)
		lblColorIndex_2.BackColor = m_ColorIndexValues.Item(2)
		lblColorIndex_3.BackColor = m_ColorIndexValues.Item(3)
		lblColorIndex_4.BackColor = m_ColorIndexValues.Item(4)
		lblColorIndex_5.BackColor = m_ColorIndexValues.Item(5)
		lblColorIndex_6.BackColor = m_ColorIndexValues.Item(6)
		lblColorIndex_7.BackColor = m_ColorIndexValues.Item(7)
		lblColorIndex_8.BackColor = m_ColorIndexValues.Item(8)
		lblColorIndex_9.BackColor = m_ColorIndexValues.Item(9)
		lblColorIndex_10.BackColor = m_ColorIndexValues.Item(10)
		lblColorIndex_11.BackColor = m_ColorIndexValues.Item(11)
		lblColorIndex_12.BackColor = m_ColorIndexValues.Item(12)
		lblColorIndex_13.BackColor = m_ColorIndexValues.Item(13)
		lblColorIndex_14.BackColor = m_ColorIndexValues.Item(14)
		lblColorIndex_15.BackColor = m_ColorIndexValues.Item(15)
	End Sub
#End Region


#Region "Eventing Region"
	Public Event SetLayersTableProperty_Event As SetLayersTableProperty_EventHandler
	Public Delegate Sub SetLayersTableProperty_EventHandler(sender As Object, e As SetLayersTableProperty_EventArgs)
	''' <summary>
	''' Carries a property name and a string value to handlers. Restore Defaults sends
	''' "RestoreDefaultColorIndexValues" with an empty value.
	''' </summary>
	Public Class SetLayersTableProperty_EventArgs : Inherits System.ComponentModel.CancelEventArgs
		Private m_PropertyToSet As String
		Private m_PropertyValue As String
		Public Sub New(PropertyToSet As String, PropertyValue As String)
			m_PropertyToSet = PropertyToSet
			m_PropertyValue = PropertyValue
		End Sub

		Public ReadOnly Property PropertyToSet() As String
			Get
				Return m_PropertyToSet
			End Get
		End Property

		Public ReadOnly Property PropertyValue() As String
			Get
				Return m_PropertyValue
			End Get
		End Property
	End Class
	
	''' <summary>
	''' Public, so the host can also call it. If no handler is attached, RaiseEvent does nothing.
	''' </summary>
	Public Sub SetLayersTableProperty(PropertyToSet As String, PropertyValue As String)
		Dim LayersTableEventObject As New SetLayersTableProperty_EventArgs(PropertyToSet, PropertyValue)
		RaiseEvent SetLayersTableProperty_Event(Me, LayersTableEventObject)
	End Sub
#End Region
	
End Class
