' Stand-in for DevComponents.DotNetBar, a commercial control library that can't be had here.
' Only the members that the project calls; styles are kept as plain values, with no themes.
Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        StyleManagerControlled
    End Enum

    Public Enum eButtonColor
        OrangeWithBackground
    End Enum

    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eBorderSide
        None
        Bottom
    End Enum

    Public Enum eBallonStyle
        Office2007Alert
    End Enum

    Public Class StyleManager
    End Class

    ''' <summary>
    ''' DotNetBar's ButtonX draws itself from ColorTable and Style. This stub only stores them and
    ''' paints as a plain WinForms Button.
    ''' </summary>
    Public Class ButtonX
        Inherits Button
        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
    End Class

    Public Class ColorEx
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public Property BackColor1 As New ColorEx
        Public Property BackColor2 As New ColorEx
        Public Property BorderColor As New ColorEx
        Public Property ForeColor As New ColorEx
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide
        Public Property GradientAngle As Integer
    End Class

    ''' <summary>A panel that draws its Text, aligned by Style.Alignment.</summary>
    Public Class PanelEx
        Inherits Panel
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property Style As New ItemStyle

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Only Text is drawn here, in ForeColor. The Style colours, gradient angle and border are
        ''' kept but ignored, whereas DotNetBar's PanelEx paints its background and border from
        ''' them.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using format As New StringFormat With {.Alignment = Style.Alignment, .LineAlignment = StringAlignment.Center}
                Using brush As New SolidBrush(ForeColor)
                    e.Graphics.DrawString(Text, Font, brush, ClientRectangle, format)
                End Using
            End Using
        End Sub
    End Class

    ''' <summary>Shows the text set for a control in a tip beside that control.</summary>
    Public Class BalloonTip
        Inherits System.ComponentModel.Component
        Private ReadOnly texts As New Dictionary(Of Control, String)
        Private ReadOnly tip As New ToolTip

        Public Event BalloonDisplaying As EventHandler

        Public Sub SetBalloonText(control As Control, text As String)
            texts(control) = text
        End Sub

        Public Sub ShowBalloon(control As Control)
            RaiseEvent BalloonDisplaying(control, EventArgs.Empty)
            tip.Show(texts(control), control, 0, control.Height, 10000)
        End Sub
    End Class

    ''' <summary>A borderless form that shows CaptionText and closes itself AutoCloseTimeOut seconds after it is shown.</summary>
    Public Class Balloon
        Inherits Form
        Private WithEvents closeTimer As New Timer

        Public Property AutoCloseTimeOut As Integer
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property CaptionColor As Color
        Public Property CaptionFont As Font = SystemFonts.CaptionFont
        Public Property CaptionText As String = ""
        Public Property Style As eBallonStyle

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            If AutoCloseTimeOut > 0 Then
                closeTimer.Interval = AutoCloseTimeOut * 1000
                closeTimer.Start()
            End If
        End Sub

        Private Sub closeTimer_Tick(sender As Object, e As EventArgs) Handles closeTimer.Tick
            closeTimer.Stop()
            Close()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using brush As New SolidBrush(CaptionColor), pen As New Pen(BorderColor)
                e.Graphics.DrawString(CaptionText, CaptionFont, brush, 8, 8)
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

End Namespace
