Imports ABQTest

Public Class ConfigTests
    <Fact>
    Public Sub SavedSetupLoadsBack()
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "abqcfg-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        ChDir(sFolder)
        Dim oSaved As New clsABQConfig With {.Name = "UNITCFG", .Rows = 7, .Cols = 9, .Blanks = 3, .Find = "xy",
            .Pool = "xyzw", .Seconds = 95, .HideTime = True, .Unstrike = False, .ForeColor = "-16776961"}
        oSaved.SetFont(New Font("Arial", 14, FontStyle.Bold Or FontStyle.Italic))
        Assert.True(oSaved.Save())
        Assert.True(File.Exists("UNITCFG.TCF"))

        Dim oLoaded As New clsABQConfig
        Assert.True(oLoaded.Load("UNITCFG"))
        Assert.Equal("UNITCFG", oLoaded.Name)
        Assert.Equal({7, 9, 3, 95}, {oLoaded.Rows, oLoaded.Cols, oLoaded.Blanks, oLoaded.Seconds})
        Assert.Equal({"xy", "xyzw", "-16776961"}, {oLoaded.Find, oLoaded.Pool, oLoaded.ForeColor})
        Assert.True(oLoaded.HideTime)
        Assert.False(oLoaded.Unstrike)
        Assert.Equal(oSaved.Modified, oLoaded.Modified)
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic, oLoaded.GetFont().Style)
        ' A file that is in use is read once it is free again.
        Dim oLock As New FileStream("UNITCFG.TCF", FileMode.Open, FileAccess.Read, FileShare.None)
        Threading.Tasks.Task.Delay(100).ContinueWith(Sub(t) oLock.Close())
        Dim oWaited As New clsABQConfig
        Assert.True(oWaited.Load("UNITCFG"))
        Assert.Equal(7, oWaited.Rows)
        ' A name of two characters loads too.
        Assert.True((New clsABQConfig With {.Name = "AB"}).Save())
        Assert.True(New clsABQConfig().Load("AB"))
        ' A setup without a file loads nothing.
        Assert.False(New clsABQConfig().Load("MISSING"))
    End Sub
End Class
