''' <summary>
''' Holds process-wide settings and state as public module fields that any code in the program can
''' read and write without an instance. Many defaults are copied from AppLinks members, and the two
''' local data paths are built by appending AppLinks file names to the local application data
''' folder. Every initializer runs once, when the module is first touched, so later changes to
''' AppLinks do not reach these fields. At startup, Application's Startup handler writes the joined
''' command-line arguments into CommandLine.
''' </summary>
Module AppSettingsModule
    Public IsActive As Boolean = True
    ''' <summary>
    ''' The value is copied once during module initialization, so a later assignment to
    ''' AppLinks.StartupPath leaves this field unchanged.
    ''' </summary>
    Public StartupPath As String = AppLinks.StartupPath
    ''' <summary>
    ''' This is resolved to the file path of the assembly that contains this code, not the path of
    ''' any assembly that calls it.
    ''' </summary>
    Public AssemblyLocation As String = System.Reflection.Assembly.GetExecutingAssembly().Location
    ''' <summary>
    ''' The &amp; operator adds no separator, so the appended AppLinks value must begin with its own
    ''' path separator for the result to land inside the folder rather than beside it.
    ''' </summary>
    Public LocalDataFile As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & AppLinks.LocalDataFile
    Public LocalBackupFile As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & AppLinks.LocalBackupFile
    Public IsLoaded As Boolean
    Public IsStarted As Boolean
    Public InputPath As String
    Public OutputPath As String
    Public WorkingFolder As String
    Public ProjectFile As String
    Public SearchText As String
    Public ReplaceText As String
    Public MinimumWidth As Integer = 200
    Public MinimumHeight As Integer = 300
    Public IsDirty As Boolean = False
    Public ItemCount As Integer
    Public IsBusy As Boolean = False
    Public IsPaused As Boolean = False
    Public IsLocked As Boolean = False
    Public RetryCount As Integer = 0
    Public LabelText As String = ""
    Public TitleText As String = ""
    Public PrimaryTemplate As String = AppLinks.PrimaryTemplate
    Public SecondaryTemplate As String = AppLinks.SecondaryTemplate
    ''' <summary>
    ''' DigitCount, LineSpacing, Scale, Padding, Margin, Spacing, Opacity, Zoom and Rotation hold
    ''' numbers as text, so callers must parse them before doing arithmetic.
    ''' </summary>
    Public DigitCount As String = "8"
    Public HeaderText As String = AppLinks.HeaderText
    Public FooterText As String = AppLinks.FooterText
    Public LineSpacing As String = "8"
    Public Separator As String = AppLinks.Separator
    ''' <summary>
    ''' This stays empty unless at least one argument is passed at startup. When it is set, every
    ''' argument is followed by one space, so a trailing space always remains.
    ''' </summary>
    Public CommandLine As String = ""
    Public Level As Integer = 1
    Public IsVerbose As Boolean = False
    Public Prefix As String = AppLinks.Prefix
    Public ShowHeader As Boolean = True
    Public ShowFooter As Boolean = True
    Public ShowBorder As Boolean = True
    Public Mode As Integer = 1
    Public Note As String = ""
    Public Comment As String = ""
    Public Remark As String = ""
    Public Summary As String = ""
    Public Offset As Integer = -1
    Public Caption As String = ""
    Public Description As String = ""
    Public IsCompact As Boolean = False
    Public IsHidden As Boolean = False
    Public Hint As String = ""
    Public VersionText As String
    Public LanguageName As String
    Public CultureName As String
    Public FilterText As String
    Public PatternText As String
    Public ExtensionText As String
    Public EncodingName As String
    Public KeywordText As String
    Public ValueText As String
    Public FormatText As String
    Public Footer As String = AppLinks.Footer
    Public IsShown As Boolean = True
    Public IsFlagged As Boolean = True
    ''' <summary>
    ''' Only one MySettings object is created here, and it is shared by every reader of this field.
    ''' Reassigning the field swaps it for all of them at once.
    ''' </summary>
    Public SettingsInstance As QuareRen.MySettings = New QuareRen.MySettings()
    Public IsReady As Boolean = True
    Public Category As String = AppLinks.Category
    Public Subcategory As String = AppLinks.Subcategory
    Public Group As String = AppLinks.Group
    Public Label As String = AppLinks.Label
    Public Tag As String = AppLinks.Tag
    Public Index As Integer = 0
    Public Name As String = AppLinks.Name
    Public Code As String = AppLinks.Code
    Public [Alias] As String = AppLinks.Alias
    Public IsSorted As Boolean = True
    Public Owner As String = AppLinks.Owner
    Public IsPublic As Boolean = True
    Public Source As String = AppLinks.Source
    Public IsCached As Boolean = True
    Public Target As String = AppLinks.Target
    Public Destination As String = AppLinks.Destination
    Public Scale As String = "8"
    Public IsMuted As Boolean = False
    Public IsHighlighted As Boolean = False
    Public IsSelected As Boolean = False
    Public IsVisible As Boolean = True
    Public IsCollapsed As Boolean = False
    Public IsExpanded As Boolean = False
    Public IsChecked As Boolean = False
    Public IsRequired As Boolean = False
    Public IsReadOnly As Boolean = False
    Public IsEditable As Boolean = False
    Public Suffix As String = String.Empty
    ''' <summary>
    ''' Retries and RetryCount are separate fields with different defaults, and nothing here keeps
    ''' them in step.
    ''' </summary>
    Public Retries As Integer = 3
    Public IsAsync As Boolean = False
    ''' <summary>
    ''' A forward slash is used here, while the LocalApplicationData folder from Windows uses
    ''' backslashes, so paths joined with this separator will mix the two.
    ''' </summary>
    Public PathSeparator As String = "/"
    Public IsRecursive As Boolean = False
    Public Header As String = AppLinks.Header
    Public Body As String = AppLinks.Body
    Public Icon As String = AppLinks.Icon
    Public Tooltip As String = AppLinks.Tooltip
    Public Padding As String = "8"
    Public Title As String = AppLinks.Title
    Public Subtitle As String = AppLinks.Subtitle
    Public Message As String = AppLinks.Message
    Public Detail As String = AppLinks.Detail
    Public Margin As String = "8"
    Public Link As String = AppLinks.Link
    ''' <summary>
    ''' Payload and Context are typed Object, so values read from them must be cast before use.
    ''' </summary>
    Public Payload As Object = AppLinks.Payload
    Public Context As Object = AppLinks.Context
    Public Route As String = AppLinks.Route
    Public Spacing As String = "8"
    Public Style As String = AppLinks.Style
    Public Theme As String = AppLinks.Theme
    Public Palette As String = AppLinks.Palette
    Public Background As String = AppLinks.Background
    Public Opacity As String = "0"
    Public Zoom As String = "1"
    Public Rotation As String = "2"
    Public IsGrouped As Boolean = False
    Public IsLinked As Boolean = False
    Public IsTransparent As Boolean = False
End Module
