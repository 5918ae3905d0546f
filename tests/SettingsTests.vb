Imports System.IO
Imports Xunit

''' <summary>
''' The paths and the settings object that the modules compute once, at start-up.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub ModulePathsAreJoinedAsTheirCommentsSay()
        ' The folder has no trailing separator and LocalDataFile begins with exactly one
        ' backslash, so joining them yields one separator between folder and file.
        Dim localData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        Assert.Equal(localData & AppLinks.LocalDataFile, AppSettingsModule.LocalDataFile)
        Assert.StartsWith("\", AppLinks.LocalDataFile)
        Assert.StartsWith("\", AppLinks.LocalBackupFile)
        Assert.False(localData.EndsWith("\") OrElse localData.EndsWith("/"))
        Assert.NotEqual("\"c, AppLinks.LocalDataFile(1))

        ' StartupPath is the directory part of AssemblyLocation.
        Assert.Equal(Path.GetDirectoryName(AppSettingsModule.AssemblyLocation), AppSettingsModule.StartupPath)
        ' TempDirTemplates lies strictly under TempDir: it begins with it and is longer.
        Assert.StartsWith(Glob.TempDir, Glob.TempDirTemplates)
        Assert.NotEqual(Glob.TempDir, Glob.TempDirTemplates)
    End Sub

    <Fact>
    Public Sub SettingsInstanceIsNotTheSynchronizedDefault()
        ' SettingsInstance exists and is a separate object from MySettings.Default.
        Assert.NotNull(AppSettingsModule.SettingsInstance)
        Assert.NotSame(MySettings.Default, AppSettingsModule.SettingsInstance)
    End Sub
End Class
