Imports TSSFL.Net.Mail, System.Configuration, System.Xml

Public Module Declarer
    Public Const EFN As String = "Auto Mail Sender™ Standard Edition" ' Edition FULLY Qualified Name
    Public Const MAIN_VER As String = "11.0"
    Public Const BUILD_VER As String = "082"

    Public Const COPYRIGHT As String = "2004-2017"
    Public Const HOME As String = "http://www.example-vendor.example/"
    Public Const HELP_BASE As String = "http://www.example-vendor.example/help/manual/"

    Public upgradeExit As Boolean = False
    Public doneJobs As Boolean = False

    ' CONFIG INITIALIZERS ======================================================================

    Public Const UF As Integer = 6
    ''' <summary>
    ''' Each language name is written in its own script, so it reads correctly whatever language is
    ''' active.
    ''' </summary>
    Public Const DE As String = "Deutsch", ES As String = "Español", EN As String = "English"
    Public Const FR As String = "Français", PT_BR As String = "Português (Brasil)"
    Public Const TR As String = "Türkçe", SC As String = "简体中文", TC As String = "繁體中文"
    Public Const JA As String = "日本語", KO As String = "한국어"
    Public Const BS As Integer = 4, BS2 As Integer = 9

    ''' <summary>
    ''' Paths start as empty strings rather than Nothing, so string calls on them do not throw
    ''' before they are set.
    ''' </summary>
    Public startPath As String = String.Empty
    Public dataFile As String = String.Empty
    Public promptFile As String = String.Empty
    Public tPath As String = String.Empty
    Public logPath As String = String.Empty
    Public queueFile As String = String.Empty
    Public resendFile As String = String.Empty
    Public zipPathAuto As String = String.Empty
    Public zipPathManual As String = String.Empty
    Public xd As New XmlDocument
    Public writingQueue As Boolean
    Public templateChanged As Boolean = False
    ''' <summary>
    ''' -1 lies outside any zero-based index, so no tab counts as last at start.
    ''' </summary>
    Public lastTab As Integer = -1
    Public prompts() As String

    Public selProxy As String = String.Empty
    ' main message item
    Public macAll, macTo, macCC, macBCC As TMailAddressCollection
    Public tmmMain As TMailMessage
    Public checkingTemplate As Boolean

    ' license node
    Public xdL As New XmlDocument
    ''' <summary>
    ''' Stays Nothing until assigned.
    ''' </summary>
    Public xeL As XmlElement

    ' stuff for adding a license
    Public licType As String = "F"
    Public licUser As String = String.Empty
    Public licCompany As String = String.Empty
    Public licEmail As String = String.Empty
    Public licExpire As String = String.Empty
    Public serverDate As String = String.Empty

    ''' <summary>
    ''' Both counters start at zero.
    ''' </summary>
    Public savedSpent As Integer
    Public unsavedSpent As Integer
End Module
