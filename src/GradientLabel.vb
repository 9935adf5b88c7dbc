' Paints a label as a two-colour linear gradient with its text centred on one line; the base
' painting runs first and is covered by the fill.
Imports System.Drawing.Drawing2D

Public Class GradientLabel
    Inherits Label

    Public Property Gradient1 As Color = Color.FromArgb(255, 65, 52, 99)
    Public Property Gradient2 As Color = Color.FromArgb(255, 88, 71, 133)
    Public Property GradientDirection As LinearGradientMode = LinearGradientMode.Horizontal

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim Area = New Rectangle(0, 0, Width, Height)
        Dim GradientBrush = New LinearGradientBrush(Area, Gradient1, Gradient2, GradientDirection)
        e.Graphics.FillRectangle(GradientBrush, Area)
        GradientBrush.Dispose()

        Dim StrFormat = New StringFormat()
        Dim SolidBrush = New SolidBrush(ForeColor)
        StrFormat.FormatFlags = StringFormatFlags.NoWrap
        StrFormat.Alignment = StringAlignment.Center
        StrFormat.LineAlignment = StringAlignment.Center
        ' Centring on both axes within ClientRectangle puts the text in the middle of the label.
        e.Graphics.DrawString(Text, Font, SolidBrush, ClientRectangle, StrFormat)
        SolidBrush.Dispose()
        StrFormat.Dispose()

        ' These run after drawing, so the white ForeColor only shows from the next paint onward.
        Height = 75
        Dock = DockStyle.Top
        AutoSize = False
        ForeColor = Color.White
    End Sub

End Class
