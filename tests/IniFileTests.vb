''' <summary>
''' Exercises IniFile against a fresh temporary file. Writing a key again replaces its value, and
''' the same key in another section stays separate. A missing key reads as "", and a 300-character
''' value reads back as 254 characters. Writing Nothing as the value removes only that key. Writing
''' Nothing as the key removes the whole section and leaves other sections intact.
''' </summary>
Public Class IniFileTests
    <Fact>
    Public Sub WritesReadsAndRemovesValues()
        Dim Ini As New IniFile(IO.Path.GetTempFileName())
        Ini.WriteValue("Menu", "Title", "Old")
        Ini.WriteValue("Menu", "Size", "Big")
        Ini.WriteValue("Other", "Title", "Two")
        Ini.WriteValue("Menu", "Title", "New")
        Ini.WriteValue("Menu", "Long", New String("x"c, 300))
        Assert.Equal("New", Ini.ReadValue("Menu", "Title"))
        Assert.Equal("Two", Ini.ReadValue("Other", "Title"))
        Assert.Equal("", Ini.ReadValue("Other", "Size"))
        Assert.Equal(254, Ini.ReadValue("Menu", "Long").Length)
        Ini.WriteValue("Menu", "Title", Nothing)
        Assert.Equal("", Ini.ReadValue("Menu", "Title"))
        Assert.Equal("Big", Ini.ReadValue("Menu", "Size"))
        Ini.WriteValue("Menu", Nothing, Nothing)
        Assert.Equal("", Ini.ReadValue("Menu", "Size"))
        Assert.Equal("Two", Ini.ReadValue("Other", "Title"))
    End Sub
End Class
