''' <summary>
''' Renders a 200-pixel-wide "Menu" label into a bitmap and checks that pixel row 1 starts with
''' Gradient1 at the left edge and ends with Gradient2 at the right edge. It then checks that the
''' label is 75 pixels high, docked to the top and drawn with white text.
''' </summary>
Public Class GradientLabelTests
    <Fact>
    Public Sub PaintsGradientThenSetsHeaderLayout()
        Dim Label As New GradientLabel With {.Text = "Menu", .Width = 200}
        Dim Picture As New Bitmap(Label.Width, Label.Height)
        Label.DrawToBitmap(Picture, Label.ClientRectangle)
        Assert.Equal(Label.Gradient1.ToArgb, Picture.GetPixel(0, 1).ToArgb)
        Assert.Equal(Label.Gradient2.ToArgb, Picture.GetPixel(Picture.Width - 1, 1).ToArgb)
        Assert.Equal(75, Label.Height)
        Assert.Equal(DockStyle.Top, Label.Dock)
        Assert.Equal(Color.White, Label.ForeColor)
    End Sub
End Class
