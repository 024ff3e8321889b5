''' <summary>
''' Checks the folder helpers against the HOME variable, which the tests treat as the documents
''' folder; each test puts HOME back in a Finally so later tests see the real one.
''' </summary>
Public Class ShellTests
    Private ReadOnly home As String = Environment.GetEnvironmentVariable("HOME")

    <Fact>
    Public Sub GetFolderPathGivesMyDocumentsOrKeepsTheValueWhenItIsMissing()
        Dim folder As String = "unchanged"
        Assert.True(GetFolderPath(CSIDL_PERSONAL, folder))
        Assert.Equal(home, folder)

        ' A HOME naming a folder that does not exist must give False and leave the ByRef argument
        ' as it was.
        Environment.SetEnvironmentVariable("HOME", Path.Combine(home, "missing"))
        Try
            folder = "unchanged"
            Assert.False(GetFolderPath(CSIDL_PERSONAL, folder))
            Assert.Equal("unchanged", folder)
        Finally
            Environment.SetEnvironmentVariable("HOME", home)
        End Try
    End Sub

    <Fact>
    Public Sub CreateFolderPathMakesAMissingFolder()
        ' Neither created nor documents exists under HOME, so the call must make both levels.
        Dim created As String = Path.Combine(home, "created", "documents")
        Environment.SetEnvironmentVariable("HOME", created)
        Try
            Assert.True(CreateFolderPath(CSIDL_PERSONAL))
        Finally
            Environment.SetEnvironmentVariable("HOME", home)
        End Try
        Assert.True(Directory.Exists(created))
    End Sub
End Class
