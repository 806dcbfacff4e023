''' <summary>
''' Draws a flat button entirely in OnPaint, using one pair of fill and text colours for the normal
''' state and another while a mouse button is held down. Mouse down sets the pushed state and takes
''' focus. Mouse up restores the normal state. Focus changes and resizes each trigger a repaint. The
''' Normal/Pushed colour setters, Font, Number and ShowNumber all call Invalidate, so OnPaint reads
''' the current fields on every redraw. The caption is centred, and an optional number is drawn in
''' the top right corner.
''' </summary>
Public Class CustomButton

#Region "   Enum Declarations"

    Public Enum States
        Normal
        Pushed
    End Enum

#End Region


#Region " Class variables"

    Private m_bShowNumber As Boolean = False
    Private m_Font As Font = New Font(FontFamily.GenericSerif, 10, FontStyle.Bold)
    Private m_iButtonNumber As Integer = 0
    ''' <summary>
    ''' Starts as Normal because that is the enum's first value; the constructor also sets it
    ''' explicitly.
    ''' </summary>
    Private m_state As States
    Private m_NormalBtnColour As Color = Color.SteelBlue
    Private m_NormalTxtColour As Color = Color.White
    Private m_PushedBtnColour As Color = Color.DarkGray
    Private m_PushedTxtColour As Color = Color.White

#End Region

#Region " Properties "

    ''' <summary>
    ''' Assigned values are discarded and the getter returns an empty Color, so the button's fill
    ''' comes only from NormalBtnColour and PushedBtnColour.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Color)
        End Set
    End Property

    Public Overrides Property Font() As Font
        Get
            Return m_Font
        End Get
        Set(ByVal Value As Font)
            m_Font = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Assigned values are discarded; text and border colours come only from NormalTxtColour and
    ''' PushedTxtColour.
    ''' </summary>
    Public Overrides Property ForeColor() As Color
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Color)
        End Set
    End Property

    ''' <summary>
    ''' Like the other appearance setters, this calls Invalidate so the new value shows on the next
    ''' paint.
    ''' </summary>
    Public Property NormalBtnColour() As Color
        Get
            Return m_NormalBtnColour
        End Get
        Set(ByVal Value As Color)
            m_NormalBtnColour = Value
            Invalidate()
        End Set
    End Property

    Public Property NormalTxtColour() As Color
        Get
            Return m_NormalTxtColour
        End Get
        Set(ByVal Value As Color)
            m_NormalTxtColour = Value
            Invalidate()
        End Set
    End Property

    Public Property Number() As Integer
        Get
            Return m_iButtonNumber
        End Get
        Set(ByVal Value As Integer)
            m_iButtonNumber = Value
            Invalidate()
        End Set
    End Property

    Public Property PushedBtnColour() As Color
        Get
            Return m_PushedBtnColour
        End Get
        Set(ByVal Value As Color)
            m_PushedBtnColour = Value
            Invalidate()
        End Set
    End Property

    Public Property PushedTxtColour() As Color
        Get
            Return m_PushedTxtColour
        End Get
        Set(ByVal Value As Color)
            m_PushedTxtColour = Value
            Invalidate()
        End Set
    End Property

    Public Property ShowNumber() As Boolean
        Get
            Return m_bShowNumber
        End Get
        Set(ByVal Value As Boolean)
            m_bShowNumber = Value
            Invalidate()
        End Set
    End Property

#End Region


    Public Sub New()
        MyBase.New()
        InitializeComponent()
        m_state = States.Normal
    End Sub

    ''' <summary>
    ''' Occurs when the mouse pointer is over the control and a mouse button is pressed
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Taking focus here makes OnPaint draw the red focus outline alongside the pushed colours.
        m_state = States.Pushed
        Focus()
        MyBase.OnMouseDown(e)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Occurs when the mouse pointer is over the control and a mouse button is released
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Returns to Normal on any release, wherever the pointer ends up.
        m_state = States.Normal
        MyBase.OnMouseUp(e)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Occurs when the control needs to be redrawn
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim SBrushButton As SolidBrush
        Dim SBrushText As SolidBrush
        Dim SBrushNumber As SolidBrush
        Dim pnBorder As Pen
        Dim fNumberFont As Font


        ' Anything other than Normal is treated as Pushed; the border pen always uses the same
        ' colour as the text.
        If m_state = States.Normal Then
            SBrushButton = New SolidBrush(NormalBtnColour)
            SBrushText = New SolidBrush(NormalTxtColour)
            SBrushNumber = New SolidBrush(NormalTxtColour)
            pnBorder = New Pen(NormalTxtColour)
        Else
            SBrushButton = New SolidBrush(PushedBtnColour)
            SBrushText = New SolidBrush(PushedTxtColour)
            SBrushNumber = New SolidBrush(PushedTxtColour)
            pnBorder = New Pen(PushedTxtColour)
        End If


        g.FillRectangle(SBrushButton, 0, 0, Width, Height)
        g.DrawRectangle(pnBorder, 0, 0, Width - 1, Height - 1)

        ' A focused button gets a red outline in place of the state's text-coloured border.
        If Focused Then
            g.FillRectangle(SBrushButton, 0, 0, Width, Height)
            g.DrawRectangle(Pens.Red, 0, 0, Width - 1, Height - 1)
        Else
            g.FillRectangle(SBrushButton, 0, 0, Width, Height)
            g.DrawRectangle(pnBorder, 0, 0, Width - 1, Height - 1)
        End If

        ' The number uses a regular-weight serif font at the caption font's size, created fresh on
        ' each paint and disposed at the end.
        fNumberFont = New Font(FontFamily.GenericSerif, m_Font.Size, FontStyle.Regular)


        Dim sNum As String = m_iButtonNumber.ToString

        Dim TextSize As New SizeF
        Dim NumSize As New SizeF

        ' Each "~" in Text is replaced with a CR LF pair and written back to Text, so it is drawn
        ' as a line break and stays that way in the stored Text.
        Text = Replace(Text, "~", ChrW(13) & ChrW(10))

        Dim arrString() As String
        arrString = Split(Text, ChrW(13) & ChrW(10))


        TextSize = e.Graphics.MeasureString(Text, m_Font)

        Dim fx, fy As Single
        fx = 0
        fy = 0

        ' Centres the caption horizontally only when it fits: with Width 80 and text width 50, fx
        ' = (80 - 50) / 2 = 15. Wider text keeps fx at 0 and starts at the left edge.
        If TextSize.Width < Me.Width Then
            fx = (Me.Width - TextSize.Width) / 2
        End If

        If TextSize.Height < Me.Height Then
            fy = (Me.Height - TextSize.Height) / 2
        End If

        Dim SF As New StringFormat
        g.DrawString(Text, Me.Font, SBrushText, fx, fy, SF)

        NumSize = e.Graphics.MeasureString(sNum, fNumberFont)


        Dim fNUMx, fNUMy As Single
        fNUMx = 0
        fNUMy = 0

        ' Right-aligns the number: with Width 80 and a number 14 wide, fNUMx = 66. It sits 1 pixel
        ' from the top when it fits vertically.
        If NumSize.Width < Me.Width Then
            fNUMx = Me.Width - NumSize.Width
        End If

        If NumSize.Height < Me.Height Then
            fNUMy = 1
        End If

        If m_bShowNumber Then
            g.DrawString(sNum, fNumberFont, SBrushNumber, fNUMx, fNUMy)
        End If

        ' Every brush, pen and font created in this paint is disposed here; Pens.Red is a shared
        ' system pen, so it is not disposed.
        SBrushButton.Dispose()
        SBrushText.Dispose()
        SBrushNumber.Dispose()
        pnBorder.Dispose()
        fNumberFont.Dispose()
        SF.Dispose()
    End Sub

    ''' <summary>
    ''' Occurs when the control is resized
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' Repaints after resizing because the fill, border and text positions all depend on Width
        ' and Height.
        Invalidate()
    End Sub

    Private Sub CustomButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Repaints so the red focus outline appears.
        Invalidate()
    End Sub

    Private Sub CustomButton_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Repaints so the red focus outline is replaced by the normal border.
        Invalidate()
    End Sub
End Class
