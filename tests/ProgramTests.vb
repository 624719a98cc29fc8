''' <summary>Jobs 1-6: start, login, connection settings, language, about and the licence forms.</summary>
Public Class ProgramTests
    <Fact>
    Public Sub Start_ConnectsFromTheSettingsFilesAndLogsIn()
        Start()
        Assert.StartsWith("C-Database Status : MySQL", Main.DataStatus.Text)
        Assert.Equal("[ User Name : 001 - Admin ]", Main.UserStatus.Text)
    End Sub
End Class
