Imports SimpleAD

Public Class IniTests

    <Fact>
    Public Sub WritingAKeyTwiceKeepsOneLineWithTheSecondValue()
        Dim file As String = IO.Path.Combine(Fixture.Temp, "ini-test.ini")
        IO.File.Delete(file)
        ' Reading from a file that does not exist gives an empty string.
        Assert.Equal("", ini.INIRead(file, "Settings", "Log On"))

        ini.INIWrite(file, "Settings", "Log On", "True")
        ini.INIWrite(file, "Results Options", "Ping PC", "True")
        ini.INIWrite(file, "Settings", "Log On", "False")
        ini.INIWrite(file, "Settings", "Other", "x")

        Assert.Equal("False", ini.INIRead(file, "Settings", "Log On"))
        Assert.Equal("True", ini.INIRead(file, "Results Options", "Ping PC"))
        ' The second write replaces Log On in place, and a new key goes to the end of its own
        ' section rather than the end of the file.
        Assert.Equal({"[Settings]", "Log On=False", "Other=x", "[Results Options]", "Ping PC=True"}, IO.File.ReadAllLines(file))
        ' Keys are found only within their own section.
        Assert.Equal("", ini.INIRead(file, "Settings", "Ping PC"))
        Assert.Equal("", ini.INIRead(file, "Missing", "Log On"))
    End Sub

End Class
