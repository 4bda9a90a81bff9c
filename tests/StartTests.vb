''' <summary>
''' Runs the workflow in a fresh temp folder, first with no path and expecting one generated
''' ExceptionScreenshot file to be reported, then with a given path inside a missing subfolder.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub RunSavesTheScreenshotAndLogsWhere()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "shots")
        Dim message = CStr(Example.Program.Run(folder, Nothing))
        Dim saved = Directory.GetFiles(folder).Single()
        Assert.Matches("ExceptionScreenshot_\d{6}\.\d{6}\.png$", saved)
        Assert.Equal("Screenshot saved at: " & saved, message)
        Assert.True(New FileInfo(saved).Length > 0)

        Dim given = Path.Combine(folder, "sub", "given.png")
        Assert.Equal("Screenshot saved at: " & given, CStr(Example.Program.Run(folder, given)))
        Assert.True(File.Exists(given))
    End Sub

End Class
