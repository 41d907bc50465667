Option Strict Off

Public Class StartTests

    <Fact>
    Public Sub MainMenuEnablesEntryOnlyWhenASchoolIsRegistered()
        ' With no lines given, every table file is deleted, so no school is registered and only
        ' school registration may be enabled.
        TestTables.ResetTables()
        TestTables.LoadAsMain()
        Using f As New frmMain
            f.Show()
            Assert.False(f.cmdMemberRegist.Enabled)
            Assert.False(f.cmdTodokedeInput.Enabled)
            Assert.False(f.cmdDiskCreate.Enabled)
            Assert.True(f.cmdSchoolRegist.Enabled)
            f.Hide()
        End Using

        ' A single school row with sign 1 is enough for the menu to enable member registration,
        ' notification input and disk creation.
        TestTables.ResetTables({TestTables.SchoolLine("1310001", "1")})
        TestTables.LoadAsMain()
        Assert.Equal(1, g_schoolList.count())
        Using f As New frmMain
            f.Show()
            Assert.True(f.cmdMemberRegist.Enabled)
            Assert.True(f.cmdTodokedeInput.Enabled)
            Assert.True(f.cmdDiskCreate.Enabled)
            Assert.Equal(GetAppVersion2(), f.lblVersion.Text)
            f.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndClosesWithOK()
        Using f As New frmAbout
            f.Show()
            Assert.Equal(GetAppVersion2(), f.lblVersion.Text)
            ' The label must read like "Version 1.23.4567": one digit, two digits, then four
            ' digits.
            Assert.Matches("^Version \d\.\d\d\.\d{4}$", f.lblVersion.Text)
            f.cmdOK.PerformClick()
            Assert.False(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HelpPointsAtACompiledHelpFileBesideTheProgram()
        TestTables.LoadAsMain()
        ' The help namespace is turned to forward slashes before it is compared with the path
        ' beside the program and then opened.
        Dim helpPath As String = g_helpProvider.HelpNamespace.Replace("\", "/")
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "HELP.chm"), helpPath)
        Dim header(3) As Byte
        Using f As IO.FileStream = IO.File.OpenRead(helpPath)
            f.Read(header, 0, 4)
        End Using
        ' Compiled HTML Help files begin with the four ASCII bytes ITSF, so this checks the file's
        ' content and not only its presence.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(header))
    End Sub

End Class
