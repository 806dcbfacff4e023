Imports POSPDA.PDABase

''' <summary>
''' To summarise this control
''' it relies on attaching to a textbox that it can be used to send numerical data to
''' this is completed through using a simple API method to send key presses to windows message system
''' it also takes the principle that the textbox being used automatically has the focus which is bad PDA design
''' normally this is not possible but when a cNumPad is enabled the focus will automatically be given to the textbox
''' as otherwise data will not be sent to the textbox
''' </summary>
''' <remarks></remarks>
Public Class cNumPad

#Region "Declarations"
    ''A reference to the textbox is passed to this object, allowing screen to 
    ''edited from outside the control.
    Dim m_TxtBoxRef As TextBox

    ''field reset whenever the cNumPad is attached, enabled or disabled
    Dim sButtonPressed As String = ""

#End Region

    Public Sub New()
        InitializeComponent()
        ' Every click handler dereferences m_TxtBoxRef, which stays Nothing until AttachTextBox is
        ' given a text box. The buttons therefore start disabled so they cannot be pressed before
        ' then.
        SetDisabled()
    End Sub

#Region "Public Methods"

    Public Property BackColour() As Color
        Get
            Return Me.BackColor
        End Get
        Set(ByVal value As Color)
            Me.BackColor = value
            ' The control is repainted at once so the new colour shows without waiting for the
            ' next paint.
            Me.Refresh()
        End Set
    End Property

    ''the cNumPad should be activated when the focus of the application could be passed to a
    ''text box.  Passing Nothing disables the cNumPad.
    Public Sub AttachTextBox(ByRef txtBox As TextBox)
        If Not txtBox Is Nothing Then
            ' The last non-Nothing text box passed in replaces any earlier one. From then on, all
            ' key presses go to it.
            m_TxtBoxRef = txtBox
            sButtonPressed = ""
            SetEnabled()

        Else
            ' Only the buttons are disabled here, and m_TxtBoxRef still refers to the previously
            ' attached text box.
            SetDisabled()
        End If
    End Sub

    ''disables cNumPad
    Public Sub SetDisabled()
        btn1.Enabled = False
        btn2.Enabled = False
        btn3.Enabled = False
        btn4.Enabled = False
        btn5.Enabled = False
        btn6.Enabled = False
        btn7.Enabled = False
        btn8.Enabled = False
        btn9.Enabled = False
        btn0.Enabled = False
        btnDot.Enabled = False
        btnBack.Enabled = False
        sButtonPressed = ""
        Me.Refresh()
    End Sub

    ''enables cNumPad
    Public Sub SetEnabled()
        btn1.Enabled = True
        btn2.Enabled = True
        btn3.Enabled = True
        btn4.Enabled = True
        btn5.Enabled = True
        btn6.Enabled = True
        btn7.Enabled = True
        btn8.Enabled = True
        btn9.Enabled = True
        btn0.Enabled = True
        btnDot.Enabled = True
        btnBack.Enabled = True
        sButtonPressed = ""
        Me.Refresh()
    End Sub

#End Region

#Region "Button Click Handlers"

    ''handles the btn0 press event
    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        ' SimulateKeyPress is given no target, so the text box must take focus first. The caret is
        ' then moved to the end so the key is appended rather than inserted mid-text or typed over
        ' a selection. The keys run from NumPad0 for btn0 to NumPad9 for btn9, and each handler
        ' below follows the same pattern.
        cExtraFunctions.SimulateKeyPress(Keys.NumPad0)

    End Sub

    ''handles the btn1 press event
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad1)

    End Sub

    ''handles the btn2 press event
    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad2)
    End Sub

    ''handles the btn3 press event
    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad3)
    End Sub

    ''handles the btn4 press event
    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad4)
    End Sub

    ''handles the btn5 press event
    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad5)
    End Sub

    ''handles the btn6 press event
    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad6)
    End Sub

    ''handles the btn7 press event
    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad7)
    End Sub

    ''handles the btn8 press event
    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad8)
    End Sub

    ''handles the btn9 press event
    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        cExtraFunctions.SimulateKeyPress(Keys.NumPad9)
    End Sub

    ''handles the btnBack press event
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.ScrollToCaret()
        ''if box isn't empty then delete the end digit
        If m_TxtBoxRef.Text.Length > 0 Then
            ' Back edits Text directly instead of sending a key, so it always removes the last
            ' character, wherever the caret is. For example, "12.5" becomes "12.", and an empty
            ' box is left as it is.
            m_TxtBoxRef.Text = m_TxtBoxRef.Text.Substring(0, m_TxtBoxRef.Text.Length - 1)

        End If
        ' Assigning Text moves the caret to the start, so it is put back at the end here. Without
        ' this, the next digit would land in front of the existing text.
        m_TxtBoxRef.Select(m_TxtBoxRef.Text.Length, 0)
    End Sub

    ''handles the btnDot click event.
    ''it simulates a full stop(period) character in the text box
    Private Sub btnDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDot.Click
        m_TxtBoxRef.Focus()
        m_TxtBoxRef.SelectionStart = m_TxtBoxRef.TextLength
        m_TxtBoxRef.ScrollToCaret()
        ' The full stop is sent as the keypad's Decimal key, outside the NumPad0 to NumPad9 run
        ' used by the digits.
        cExtraFunctions.SimulateKeyPress(Keys.Decimal)
    End Sub

#End Region

End Class
