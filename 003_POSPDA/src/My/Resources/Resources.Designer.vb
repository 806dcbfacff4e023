Option Strict On
Option Explicit On


Namespace My.Resources

    '<summary>
    '  The images of frmBase (the logo and the WiFi strengths), shipped as PNG files embedded in
    '  this assembly.
    '</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module Resources

        Private Function GetImage(ByVal psName As String) As Global.System.Drawing.Bitmap
            Using stream As Global.System.IO.Stream = GetType(Resources).Assembly.GetManifestResourceStream("POSPDA." & psName & ".png")
                Return New Global.System.Drawing.Bitmap(stream)
            End Using
        End Function

        Friend ReadOnly Property PDAlogo() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("PDAlogo")
            End Get
        End Property

        Friend ReadOnly Property WifiDisconnect() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("WifiDisconnect")
            End Get
        End Property

        Friend ReadOnly Property Wifi20() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("Wifi20")
            End Get
        End Property

        Friend ReadOnly Property Wifi40() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("Wifi40")
            End Get
        End Property

        Friend ReadOnly Property Wifi60() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("Wifi60")
            End Get
        End Property

        Friend ReadOnly Property Wifi80() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("Wifi80")
            End Get
        End Property

        Friend ReadOnly Property Wifi100() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("Wifi100")
            End Get
        End Property
    End Module
End Namespace
