''' <summary>
''' Offers four radio-button choices and displays two directory strings supplied by the caller. The
''' caller sets CurrentDirectory and JobDirectory, which also copies each into its text box, shows
''' the dialog, and after OK reads SelectedOption, a fixed string naming the checked button.
''' Handlers are attached only in Load, so a button already checked before then leaves
''' SelectedOption empty until the user changes the choice.
''' </summary>
Public Class PathLayerName

    ''' <summary>
    ''' Empty until a checked radio button raises CheckedChanged; otherwise it holds one of four
    ''' fixed strings.
    ''' </summary>
    Private m_SelectedOption As String = ""
    Private m_CurrentDirectory As String = ""
    Private m_JobDirectory As String = ""
    Friend ReadOnly Property SelectedOption() As String
        Get
            Return m_SelectedOption
        End Get
    End Property

    Friend Property CurrentDirectory() As String
        Get
            Return m_CurrentDirectory
        End Get
        Set(ByVal Value As String)
            ' Updates the field and the displayed text together, so the two match whenever the
            ' value is set through this property.
            m_CurrentDirectory = Value
            txtCurrentDirectory.Text = Value
        End Set
    End Property


    Friend Property JobDirectory() As String
        Get
            Return m_JobDirectory
        End Get
        Set(ByVal Value As String)
            m_JobDirectory = Value
            txtJobDirectory.Text = Value
        End Set

    End Property

    Private Sub AddEventHandlers()
        AddHandler btnOK.Click, AddressOf Me.btnButton_Click
        AddHandler btnCancel.Click, AddressOf Me.btnButton_Click

        AddHandler optStripPath.CheckedChanged, AddressOf Me.optRadioButton_CheckedChanged
        AddHandler optRelativeToCurrentDirectory.CheckedChanged, AddressOf Me.optRadioButton_CheckedChanged
        AddHandler optRelativeToJobDirectory.CheckedChanged, AddressOf Me.optRadioButton_CheckedChanged
        AddHandler optFullPath.CheckedChanged, AddressOf Me.optRadioButton_CheckedChanged
    End Sub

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

    Private Sub optRadioButton_CheckedChanged(ByVal sender As Object, ByVal ea As EventArgs)
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        ' CheckedChanged fires for the button being cleared as well; only the newly checked one
        ' updates the option.
        If rb.Checked = True Then
            Select Case rb.Name
                Case "optStripPath"
                    m_SelectedOption = "StripPath"
                Case "optRelativeToCurrentDirectory"
                    m_SelectedOption = "RelativeToCurrentDirectory"
                Case "optRelativeToJobDirectory"
                    m_SelectedOption = "RelativeToJobDirectory"
                Case "optFullPath"
                    m_SelectedOption = "FullPath"

            End Select
        End If
    End Sub

    Private Sub PathLayerName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddEventHandlers()
    End Sub

End Class
