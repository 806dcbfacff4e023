' Provides text-entry helpers for handheld forms: shared utilities that backspace a TextBox,
' range-check a number with a Yes/No warning, and cache a preamble character read from general
' settings. It also has instance key-press filters meant to be called from a control's KeyPress
' handler. Each filter marks disallowed keys as handled so the control ignores them. On Enter, a
' filter suppresses the key and raises EnterEvent so the owning form can react.
Imports System.Windows.Forms
Imports POSPDA.PDABase.cExtraFunctions

Namespace PDAGeneralLibrary
Public Class cGeneralFormFunctions

    ''' <summary>
    ''' Raised by the key-press filters when Enter (carriage return) is pressed; only handlers
    ''' attached to the same instance receive it.
    ''' </summary>
    Event EnterEvent()

#Region "Level 1 Functions"

    ''' <summary>
    ''' Backspace
    ''' </summary>
    ''' <param name="txtRefTextBox">Textbox</param>
    ''' <remarks></remarks>
    Public Shared Sub BackSpaceFunction(ByRef txtRefTextBox As TextBox)
        ' Focuses first so that the caret move at the end takes effect; the caret goes after the
        ' last character whether or not one was removed.
        txtRefTextBox.Focus()
        txtRefTextBox.ScrollToCaret()
        If txtRefTextBox.Text.Length > 0 Then
            txtRefTextBox.Text = txtRefTextBox.Text.Substring(0, txtRefTextBox.Text.Length - 1)
        End If
        txtRefTextBox.Select(txtRefTextBox.Text.Length, 0)
    End Sub

    Public Shared Function CheckDbl(ByVal dVal As Double, Optional ByVal dWarning As Double = 200, _
                              Optional ByVal dMax As Double = 10000) As Boolean
        ' The hard limit is tested before the warning, so with the defaults 15000 fails without a
        ' prompt, 250 asks the user and 150 passes.
        If dVal > dMax Then Return False

        If dVal > dWarning Then
            Dim ans As DialogResult = MessageBoxes.ShowYesNo("Value Exceeds " & dWarning & _
                                                             vbNewLine & "Continue?", "Warning", System.Windows.Forms.HorizontalAlignment.Center)
            If ans = DialogResult.No Then Return False
        End If
        Return True
    End Function

    Public Shared Function CheckInt(ByVal dVal As Integer, Optional ByVal dWarning As Integer = 200, _
                              Optional ByVal dMax As Integer = 10000) As Boolean
        ' Same rule as CheckDbl for integers: a value above dMax fails without asking, and a value
        ' above dWarning asks the user.
        If dVal > dMax Then Return False

        If dVal > dWarning Then
            Dim ans As DialogResult = MessageBoxes.ShowYesNo("Value Exceeds " & dWarning & _
                                                             vbNewLine & "Continue?", "Warning", System.Windows.Forms.HorizontalAlignment.Center)
            If ans = DialogResult.No Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Load preamble from database 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function DefaultPreambleCharacter() As Char
        'Load Preamble
        Dim gtSettings As New cGetGeneralSettings
        ' Takes the character whose code is the configured setting value and stores it in the
        ' shared cache as well as returning it.
        m_preamble = Convert.ToChar(gtSettings.iPreambleCharValue)
        Return m_preamble
    End Function

    Public Shared Sub loadDefaultPreamble()
        DefaultPreambleCharacter()
    End Sub

    ''' <summary>
    ''' Static version of preamble character
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared m_preamble As Char
    Public Shared ReadOnly Property preambleCharacter As Char
        Get
            ' The default Char (Nothing) means not yet loaded, so a setting of that value would be
            ' reloaded from settings on every read.
            If m_preamble <> Nothing Then Return m_preamble
            m_preamble = DefaultPreambleCharacter()
            Return m_preamble
        End Get
    End Property

    Public Sub AlphaKeyPress(ByRef e As KeyPressEventArgs)
        ' Control characters such as Backspace and Enter pass this filter so editing still works;
        ' Enter is then handled below.
        If Not (Char.IsLetter(e.KeyChar) Or e.KeyChar = " "c Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If

        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            RaiseEvent EnterEvent()
        End If
    End Sub

    Public Sub AlphanumericsKeyPress(ByRef e As KeyPressEventArgs)
        If Not (Char.IsLetter(e.KeyChar) Or Char.IsDigit(e.KeyChar) Or e.KeyChar = " "c Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If

        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            RaiseEvent EnterEvent()
        End If
    End Sub

    Public Sub DecimalNumericKeyPress(ByRef sender As Object, ByRef e As KeyPressEventArgs)


        ' A decimal point is refused as the first character or when the text already has one: ""
        ' plus "." is rejected, "12" plus "." is accepted, and "1.5" plus "." is rejected.
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.IndexOf("."c) >= 0 And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If

        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            RaiseEvent EnterEvent()
        End If

    End Sub

    Public Sub IntegerOnlyKeyPress(ByRef e As KeyPressEventArgs, Optional ByRef DefaultEnterButton As Button = Nothing)

        ' Enter is checked first, so it raises EnterEvent before the digit filter runs.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            RaiseEvent EnterEvent()
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If

    End Sub

    Public Sub NegativeIntegerKeypress(ByRef e As KeyPressEventArgs, Optional ByRef DefaultEnterButton As Button = Nothing)

        ' A minus sign is left unhandled at any position, so the TextBox accepts it; other keys go
        ' through the integer filter.
        If e.KeyChar = "-"c Then
            'accept minus sign
        Else
            IntegerOnlyKeyPress(e, DefaultEnterButton)
        End If

    End Sub

    Public Sub NormalKeyPress(ByRef e As KeyPressEventArgs)

        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            RaiseEvent EnterEvent()
        End If

    End Sub
 
#End Region

#Region "Level 2 Functions"

    Public Shared Function EnableStocktakeSetting() As Boolean

        Return False
    End Function

#End Region

End Class



End Namespace
