''' <summary>
''' Opens the INI file named by the first argument and, when a fourth argument is given, stores it
''' under the section and key named by the second and third arguments. It then shows a form holding
''' a GradientLabel whose text is read back from that section and key, so at least three arguments
''' are needed.
''' </summary>
Module Program
    Sub Main(ByVal Args As String())
        Dim Ini As New IniFile(Args(0))
        If Args.Length > 3 Then Ini.WriteValue(Args(1), Args(2), Args(3))
        Dim Window As New Form
        Window.Controls.Add(New GradientLabel With {.Text = Ini.ReadValue(Args(1), Args(2))})
        Application.Run(Window)
    End Sub
End Module
