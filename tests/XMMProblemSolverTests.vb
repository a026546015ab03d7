Imports Microsoft.Win32
Imports XMM_Problem_Solver

''' <summary>
''' Each test starts and ends with the settings key removed, so the values that a form writes or
''' reads come only from that test.
''' </summary>
Public Class XMMProblemSolverTests
    Implements IDisposable

    ''' <summary>
    ''' Registry.SetValue needs the hive name in front of the key path, so Key adds it.
    ''' </summary>
    Private Const Key As String = "HKEY_CURRENT_USER\" & SettingsKey

    Public Sub New()
        ' Clearing before and after each test keeps stored values from leaking between tests,
        ' including the FTP tests, which use the same key.
        ClearSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ClearSettings()
    End Sub

    Private Function Started() As mFrmMain
        Dim form As New mFrmMain
        form.Show()
        ' DoEvents lets the form's loading run to completion before the assertions read Config.
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub StartsWithItsResourcesAndCloseButtonWritesNothing()
        Dim form As mFrmMain = Started()
        Assert.NotNull(form.PictureBox1.Image)
        ' Starting leaves only the value named "Nothing" under the key, and closing through
        ' Button1 adds none.
        Assert.Equal(New String() {"Nothing"}, Registry.CurrentUser.OpenSubKey(SettingsKey).GetValueNames)

        form.Button1.PerformClick()

        Assert.True(form.IsDisposed)
        Assert.Equal(New String() {"Nothing"}, Registry.CurrentUser.OpenSubKey(SettingsKey).GetValueNames)
    End Sub

    <Fact>
    Public Sub LoadReadsTheFallbacksThenTheStoredValues()
        Dim form As mFrmMain = Started()
        Assert.Equal("Nothing", Setting("Nothing"))
        ' With no stored values Config takes the defaults, such as example.mdb under the start
        ' folder and 600 for the height.
        Assert.Equal(Application.StartupPath & "\databases\example.mdb", form.Config.DatabaseFile)
        Assert.Equal(600, form.Config.MainFormHeigth)
        Assert.Equal(110, form.Config.SplitterDistanceMovieMAIN)
        Assert.Equal("", form.Config.ProxyPort)
        Assert.True(form.Config.AdvancedPopUp)
        form.Close()

        Registry.SetValue(Key, "DatabaseFile", "other.mdb")
        Registry.SetValue(Key, "MainFormHeigth", 700)
        Registry.SetValue(Key, "ProxyPort", "8080")
        ' Values are stored as written, strings or integers, and the form reads "False" back as a
        ' Boolean and 700 as the height.
        Registry.SetValue(Key, "AdvancedPopUp", "False")
        form = Started()
        Assert.Equal("other.mdb", form.Config.DatabaseFile)
        Assert.Equal(700, form.Config.MainFormHeigth)
        Assert.Equal("8080", form.Config.ProxyPort)
        Assert.False(form.Config.AdvancedPopUp)
        form.Close()
    End Sub

    <Fact>
    Public Sub RestoreWritesTheDefaultsAndKeepsWhatItLeavesAlone()
        Registry.SetValue(Key, "DatabaseFile", "odd.mdb")
        Registry.SetValue(Key, "SplitterDistanceMovieMAIN", 5)
        Registry.SetValue(Key, "FileExtension", "ODD")
        Registry.SetValue(Key, "ProxyPort", "9999")
        Registry.SetValue(Key, "StartBackups", "True")
        Registry.SetValue(Key, "AdvancedPopUp", "False")
        Registry.SetValue(Key, "Language", "Latin")
        Registry.SetValue(Key, "DateFormat", "yyyy-MM-dd")
        Dim form As mFrmMain = Started()

        ' Button2 writes the defaults back and answers with one message box.
        Assert.Single(Dismissing(Sub() form.Button2.PerformClick()))
        form.Close()

        form = Started()
        ' DatabaseFile, SplitterDistanceMovieMAIN, FileExtension and ProxyPort go back to their
        ' defaults, while StartBackups, AdvancedPopUp, Language and DateFormat keep what was
        ' stored: True, False, Latin and yyyy-MM-dd.
        Assert.Equal(Application.StartupPath & "\databases\example.mdb", form.Config.DatabaseFile)
        Assert.Equal(390, form.Config.SplitterDistanceMovieMAIN)
        Assert.Equal("AVI|MPG|MPEG|OGG|MKV|DIVX|XVID|DAT|OGM|RM|RV|RAM|MP4", form.Config.FileExtension)
        Assert.Equal("", form.Config.ProxyPort)
        Assert.True(form.Config.StartBackups)
        Assert.False(form.Config.AdvancedPopUp)
        Assert.Equal("Latin", form.Config.Language)
        Assert.Equal("yyyy-MM-dd", form.Config.DateFormat)
        form.Close()
    End Sub

End Class
