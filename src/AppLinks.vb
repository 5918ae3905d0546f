''' <summary>
''' The names and addresses that the other modules and the Application read at start-up. Like Glob,
''' every member is shared by the whole process and set once, when the module is first initialized.
''' </summary>
Module AppLinks
    ''' <summary>
    ''' The folder that holds the executable, with no trailing separator.
    ''' </summary>
    Public StartupPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    ''' <summary>
    ''' The window that the program opens at start, its only window.
    ''' </summary>
    Public StartupUri As String = "AboutWindow.xaml"
    Public ResourceLocator As String = "/QuareRen;component/application.xaml"
    Public siteURL As String = "http://www.drareren.com/refractor/"
    ''' <summary>
    ''' These begin with a separator, as AppSettingsModule appends them to a folder, and lie in the
    ''' same folder as Glob.TempDir.
    ''' </summary>
    Public LocalDataFile As String = "\DrareRen\Refractor\Refractor.dat"
    Public LocalBackupFile As String = "\DrareRen\Refractor\Refractor.bak"
    Public PrimaryTemplate As String = ""
    Public SecondaryTemplate As String = ""
    Public HeaderText As String = ""
    Public FooterText As String = ""
    Public Separator As String = ""
    Public Prefix As String = ""
    Public Footer As String = ""
    Public Category As String = ""
    Public Subcategory As String = ""
    Public Group As String = ""
    Public Label As String = ""
    Public Tag As String = ""
    Public Name As String = ""
    Public Code As String = ""
    Public [Alias] As String = ""
    Public Owner As String = ""
    Public Source As String = ""
    Public Target As String = ""
    Public Destination As String = ""
    Public Header As String = ""
    Public Body As String = ""
    Public Icon As String = ""
    Public Tooltip As String = ""
    Public Title As String = ""
    Public Subtitle As String = ""
    Public Message As String = ""
    Public Detail As String = ""
    Public Link As String = ""
    Public Payload As Object = Nothing
    Public Context As Object = Nothing
    Public Route As String = ""
    Public Style As String = ""
    Public Theme As String = ""
    Public Palette As String = ""
    Public Background As String = ""
End Module
