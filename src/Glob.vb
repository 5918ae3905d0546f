' Holds the program's shared state as public module-level fields, so every form and routine reads
' and writes the same values without passing them around. The fields cover the application path
' and data folders, find/replace state, editor and tree fonts, XML and schema options, database
' connection details, grid appearance and the styling for generated tables. Each field gets its
' initializer once, when the module is first touched, and afterwards keeps whatever value any
' caller last assigned.
Imports System
Imports System.IO
Module Glob

    Public FREEWARE As Boolean = True

    Public AppName As String = "Refractor"
    ''' <summary>
    ''' Location gives the full path of the running assembly file, file name included, not just its
    ''' folder.
    ''' </summary>
    Public AppPath As String = System.Reflection.Assembly.GetExecutingAssembly().Location()
    ''' <summary>
    ''' Ends in a backslash so file names can be appended directly; TempDirTemplates below is a
    ''' subfolder of this same root.
    ''' </summary>
    Public TempDir As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\DrareRen\Refractor\"

    Public TempDirTemplates As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\DrareRen\Refractor\Templates\"
    Public FindTop As Integer = 200
    Public FindLeft As Integer = 300
    Public F3pres As Boolean = False
    Public FindCase As Boolean = False
    Public FindUp As Boolean = False
    Public FindFound As Boolean = False
    Public FindMode As Integer = 0 '0=Find,1=Replace,2=Replace All
    Public FindList As String = ""
    Public FindReplaceList As String = ""
    ''' <summary>
    ''' With no initializer, FindString and FindReplaceString start as Nothing, unlike FindList and
    ''' FindReplaceList, which start as empty strings; FindLast starts at 0.
    ''' </summary>
    Public FindString As String
    Public FindReplaceString As String
    Public FindLast As Integer
    Public RegTitle1 As String
    Public RegTitle2 As String
    Public RegTitle3 As String
    Public RegTitle4 As String

    ''' <summary>
    ''' Font names, styles and sizes are all kept as text, so callers must convert the sizes to
    ''' numbers before building a font.
    ''' </summary>
    Public EditFont As String = "Courier, sans-serif"
    Public EditStyle As String = "Regular"
    Public EditSize As String = "8"
    Public TreeFont As String = "Courier, sans-serif"
    Public TreeFontStyle As String = "Regular"
    Public TreeFontSize As String = "8"
    Public FirstTab As String = "Tab1"

    Public openedFile As String = ""
    Public OpenFiltIn As Integer = 1

    Public FileModified As Boolean = False ' if Editor content Is modified
    ''' <summary>
    ''' These four XML values have no initializer and stay Nothing until something assigns them.
    ''' </summary>
    Public XMLEncoding As String
    Public XMLStandalone As String
    Public XMLEncodingCurrent As String
    Public XMLStandaloneCurrent As String

    'XSD Options
    Public xs As String = "xs"
    Public XMLVersion As String
    Public XMLFirstTable As String
    Public XMLFirstField As String
    Public XMLFieldMapp As String
    Public XMLFieldValue As String
    Public RootXMLnodeName As String

    Public LocateSchema As Boolean = True ' if locate schema if XSD file in the same directory
    Public LocateScript As Boolean = True ' if locate xls file in the same directory
    Public TrustedConnection As Boolean = True
    Public dbType As Integer = 1
    Public db_UserName As String = ""
    Public db_Password As String = ""
    Public db_ConnStr As String = ""
    Public db_InitCtlg As String = ""
    Public db_ODBCidx As Integer = -1
    Public db_SQLstr As String = ""
    Public db_ExtProps As String = ""
    Public dbSaveInfo As Boolean = False
    Public ODBCmemory As Boolean = False
    Public ODBCDSName As String = ""


    ''' <summary>
    ''' ChrW(65279) is U+FEFF, the Unicode byte order mark, which can appear as the first character
    ''' of UTF text.
    ''' </summary>
    Public UTFfirstChr As String = ChrW(65279)
    Public Check001 As Boolean = True
    Public today As Boolean = True
    Public bConsoleAppExprd As Boolean
    Public bConsoleApp As Boolean

    ''' <summary>
    ''' A single instance is created at module initialization and shared by every user of this
    ''' module.
    ''' </summary>
    Public uSettings As New MySettings
    Public AlternateColors As Boolean = True
    ''' <summary>
    ''' Colors are kept as strings of signed integers, so each one must be parsed to a number before
    ''' use.
    ''' </summary>
    Public DataGridBackColor As String = "-1"
    Public DataGridAltBackColor As String = "-2894893"
    Public DataGridTtlForeColor As String = "-8689426"
    Public DataGridForeColor As String = "-12042869"
    Public DataGridTtlBackColor As String = "-1644806"
    Public DGXMLnavigate As Integer = 0
    ''' <summary>
    ''' These strings are spelled as member names of the WinForms DataGridView enums (edit mode,
    ''' auto-size modes, border style and selection mode), so they can be turned back into enum
    ''' values by name.
    ''' </summary>
    Public DGVEditMode As String = "EditOnEnter"
    Public DGVAutoSizeRowsMode As String = "DisplayedCellsExceptHeaders"
    Public DGVCellBorderStyle As String = "SunkenVertical"
    Public DGVAllowUserToResizeRows As Boolean = True
    Public DGVSelectionMode As String = "FullRowSelect"
    Public DGVRowsWrapMode As Boolean = True
    Public DGVAutoSizeColumnsMode As String = "AllCellsExceptHeader"
    Public DGVAllowUserToResizeColumns As Boolean = True
    Public GridFont As String = "Tahoma"
    Public GridFontStyle As String = "Regular"
    Public GridFontSize As String = "8"

    Public XSDvalid As Boolean = False
    Public XSDinside As Boolean = False
    Public WriteSchema As Boolean = False

    Public Association As Boolean = True

    Public neverShowSchemaTree As Boolean = False
    Public neverShowSchemaTreeChanged As Boolean = False

    Public hideViewPage As Boolean = False
    Public hideScriptPage As Boolean = False
    Public hideTreePage As Boolean = False
    Public hideGridPage As Boolean = False

    Public strPath As String = String.Empty

    Public DateTimeFormat As Integer = 3
    Public FormatValidation As Boolean = False
    Public DTDelimiter As String = "/"
    Public FormatErrMsg As Boolean = False

    Public TitleFont As String = "Courier, sans-serif"
    Public TitleFClr As String = "black"
    Public TitleBClr As String = "lightblue"
    Public TitleStyle As String = "Regular"
    Public TitleSize As String = "8"
    Public OddFont As String = "Courier, sans-serif"
    Public OddFClr As String = "darkblue"
    ''' <summary>
    ''' This color is a bare hex triplet, while its siblings use color names, so any consumer has to
    ''' accept both forms.
    ''' </summary>
    Public OddBClr As String = "E9E9E9"
    Public OddStyle As String = "Regular"
    Public OddSize As String = "8"
    Public EvenFont As String = "Courier, sans-serif"
    ''' <summary>
    ''' Unlike the neighboring style fields, these two are typed Object, although both start out
    ''' holding strings.
    ''' </summary>
    Public EvenFClr As Object = "black"
    Public EvenBClr As Object = "white"
    Public EvenStyle As String = "Regular"
    Public EvenSize As String = "8"
    Public BgClr As String = "white"
    Public BorderClr As String = "black"
    Public BorderClrLgt As String = "white"
    Public BorderClrDrk As String = "white"
    ''' <summary>
    ''' Border width, cell padding and cell spacing are numeric values kept as text.
    ''' </summary>
    Public BorderW As String = "0"
    Public CellP As String = "1"
    Public CellS As String = "2"

    Public bReplaceChrMnemCode As Boolean = False
    Public bRegTitle As Boolean = False ' If Pro
    Public bProEdition As Boolean = False

End Module
