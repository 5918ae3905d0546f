Imports System.IO
Imports System.Resources
Imports System.Text
Imports Xunit

''' <summary>
''' What the built QuareRen.exe must carry for the start, the About window and My.Resources.
''' </summary>
Public Class ResourceTests
    Private Shared ReadOnly WpfResources As New ResourceManager("QuareRen.g", GetType(AppLinks).Assembly)

    ''' <summary>
    ''' The compiled markup that a pack path such as "/QuareRen;component/application.xaml" or a
    ''' relative one names: lower case, with .xaml become .baml.
    ''' </summary>
    Private Shared Function Baml(ByVal xaml As String) As Stream
        Const component As String = ";component/"
        If xaml.Contains(component) Then xaml = xaml.Substring(xaml.IndexOf(component) + component.Length)
        Return WpfResources.GetStream(xaml.ToLowerInvariant().Replace(".xaml", ".baml"))
    End Function

    <Fact>
    Public Sub StartLoadsMarkupThatTheAssemblyHolds()
        Assert.NotNull(Baml(AppLinks.ResourceLocator))
        Assert.NotNull(Baml(AppLinks.StartupUri))
    End Sub

    <Fact>
    Public Sub AboutPictureIsInTheAssembly()
        Const picture As String = "My/Resources/RS.png"
        Dim window As New MemoryStream()
        Baml(AppLinks.StartupUri).CopyTo(window)
        Assert.Contains(picture, Encoding.UTF8.GetString(window.ToArray()))
        Assert.NotNull(WpfResources.GetStream(picture.ToLowerInvariant()))
    End Sub

    <Fact>
    Public Sub MyResourcesReturnThePlaceholders()
        Assert.Equal(New System.Drawing.Size(64, 64), QuareRen.My.Resources.RS.Size)
        Assert.Equal(New System.Drawing.Size(16, 16), QuareRen.My.Resources.RS1.Size)
        Assert.Equal(New System.Drawing.Size(16, 16), QuareRen.My.Resources.Skater.Size)
    End Sub
End Class
