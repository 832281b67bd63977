' Holds the settings for one test run, keeps them in an XML file named by the setting name plus
' ".TCF", and deletes that setting's results from the abq table. Init sets the defaults when the
' object is built and when Clear is called. Load reads a file and copies it into the current
' object field by field, and Save stamps Modified and writes the public read-write properties back
' through XmlSerializer. The name in m_sBez is state shared by these methods: it chooses the file
' for both Load and Save and the rows that DeleteResults removes. GetFont and SetFont convert
' between a Font and the three stored font fields, and GetFootnoteTable renders some of the
' settings as an HTML table.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Data.SqlClient
Imports System.Configuration

'''' <summary>
'''' A class containing properties that serves as parameter for starting a test
'''' 
'''' Ancestor: -
'''' </summary>
<Serializable()> _
Public Class clsABQConfig
    ''' <summary>
    ''' Init sets this to -1. Load copies it from a freshly deserialized object, whose ID is also
    ''' the -1 set by its own constructor.
    ''' </summary>
    Private m_ID As Integer
    ''' <summary>
    ''' Holds the setting name without its extension. It is the base of the file name for Load, Save
    ''' and DeSerialize, and the configname that DeleteResults matches.
    ''' </summary>
    Private m_sBez As String
    Private m_iRows As Integer
    Private m_iCols As Integer
    Private m_sFind As String
    Private m_sPool As String
    Private m_iBlanks As Integer
    Private m_sFontName As String
    Private m_iFontSize As Integer
    Private m_iFontStyle As Integer ' Font.Style
    ''' <summary>
    ''' Both colours are kept as strings holding integers; this class stores them but never converts
    ''' them.
    ''' </summary>
    Private m_sForeColor As String
    Private m_sBackColor As String
    Private m_bUnstrike As Boolean
    Private m_bHideTime As Boolean
    Private m_iSeconds As Integer
    Private m_bFullscreen As Boolean
    Private m_sAuthorEmail As String
    Private m_dtModified As Date
    ''' <summary>
    ''' Appended after a dot to the name on every file access, so the name "test" uses the file
    ''' "test.TCF".
    ''' </summary>
    Private Const SER_FILEEXTENSION As String = "TCF"
    Public Sub New()
        Init()
    End Sub

    ''' <summary>
    ''' A cleared object differs from a new one in keeping its earlier Author and Modified, because
    ''' Init does not assign them.
    ''' </summary>
    Public Sub Clear()
        Init()
    End Sub
    ''' <summary>
    ''' Removes every abq row whose configname equals the current name, using the connection string
    ''' of a new clsABQTest. The Using block closes the connection even when the command throws.
    ''' </summary>
    Public Function DeleteResults() As Integer
        Dim mySQL As String

        mySQL = "DELETE FROM abq WHERE configname=@configname;"
        Dim oTest As New clsABQTest
        Using oC As New SqlConnection(oTest.GetConnectionString())
            Dim oCmd As New SqlCommand(mySQL, oC)
            oCmd.Parameters.AddWithValue("@configname", m_sBez)
            oCmd.Connection.Open()
            oCmd.ExecuteNonQuery()
        End Using
    End Function
    ''' <summary>
    ''' Returns True only when a file was read. If the derived name equals the current name, nothing
    ''' is read and False is returned. Otherwise the name is replaced before the file check, so a
    ''' missing file or 100 failed rounds leave the new name alongside the old settings.
    ''' </summary>
    Public Function Load(ByVal sBez As String) As Boolean
        Dim bRet As Boolean = False
        Dim iCtr As Integer
        Dim oConfig As clsABQConfig

        ' A name without the "TCF" ending gets ".TCF" appended, and the last four characters are
        ' then cut off to get the setting name, so "test" becomes "test.TCF" and then "test".
        If Right(sBez, 3) <> SER_FILEEXTENSION Then
            sBez = sBez + "." + SER_FILEEXTENSION
        End If

        If m_sBez <> sBez.Substring(0, sBez.Length - 4) Then

            m_sBez = sBez.Substring(0, sBez.Length - 4)
            ' Dir returns an empty string when no file matches the path.
            If Dir(sBez) <> "" Then
                ' wait until file is not in use: DeSerialize tries 100 times itself, so 100 rounds
                ' read the file up to 10000 times before giving up.
                iCtr = 0
                Do
                    oConfig = DeSerialize()
                    iCtr = iCtr + 1
                    ' Lets the form keep processing messages between rounds while the file is
                    ' busy.
                    Application.DoEvents()
                    If iCtr = 100 Then
                        Return False
                    End If
                Loop While (IsNothing(oConfig))

                ' Every field except the name is copied from the file, and the name stays as
                ' derived from the path. Font fields are read directly.
                m_ID = oConfig.ID
                m_iCols = oConfig.Cols
                m_iRows = oConfig.Rows
                m_sFind = oConfig.Find
                m_sPool = oConfig.Pool
                m_iBlanks = oConfig.Blanks
                m_sFontName = oConfig.m_sFontName
                m_iFontSize = oConfig.m_iFontSize
                m_iFontStyle = oConfig.m_iFontStyle
                m_sForeColor = oConfig.ForeColor
                m_sBackColor = oConfig.BackColor
                m_bUnstrike = oConfig.Unstrike
                m_bHideTime = oConfig.HideTime
                m_iSeconds = oConfig.Seconds
                m_bFullscreen = oConfig.Fullscreen
                m_dtModified = oConfig.Modified
                m_sAuthorEmail = oConfig.Author

                oConfig = Nothing
                bRet = True
            End If
        End If
        Return bRet
    End Function
    ''' <summary>
    ''' Modified changes in memory first, so it is updated even when the user declines the replace
    ''' or writing fails. The result is True only when Serialize succeeds.
    ''' </summary>
    Public Function Save() As Boolean
        Dim bRet As Boolean = False
        m_dtModified = Now()


        If Dir(m_sBez + "." + SER_FILEEXTENSION) <> "" Then
            ' A No answer leaves the existing file untouched and returns False.
            If MessageBox.Show(m_sBez + " already exists, Replace?", "Confirm replace file", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                bRet = Serialize()
            End If
        Else
            bRet = Serialize()
        End If
        Return bRet
    End Function
    ''' <summary>
    ''' Builds an HTML fragment with two cells. The first shows Modified and Pool; the second shows
    ''' the grid size, Find, the time limit with its visibility, and the Unstrike flag.
    ''' </summary>
    Public Function GetFootnoteTable() As String
        Dim s As String
        Dim sPool As String
        s = ""
        s = s + "<table border=0 cellspacing=0 cellpadding=2 >" + _
          "<tr><td class='footnoteheader' colspan=2 align=center >" + _
          "Configuration</td></tr><tr valign=top><td class='footnote';>"
        s = s + "<li>Last Modification: <br />" & Me.Modified & "</li>"
        sPool = m_sPool
        ' Breaks are inserted from the highest position down, so each index still refers to the
        ' original characters; this gives lines of 12, 16 and 16 characters, then the rest. The
        ' 26-character default pool passes only the last check and becomes 12 characters, a break,
        ' and 14 characters.
        If sPool.Length > 44 Then sPool = sPool.Insert(44, "<br />")
        If sPool.Length > 28 Then sPool = sPool.Insert(28, "<br />")
        If sPool.Length > 12 Then sPool = sPool.Insert(12, "<br />")
        s = s + "<li>Pool: '" & sPool & "'</li>"
        s = s + "</td><td  class='footnote';>"
        s = s + "<li>Grid: " & Me.Cols & "x" & Me.Rows & "</li>"
        s = s + "<li>Find: '" & Me.Find & "'</li>"
        s = s + "<li>Time: " & Me.Seconds & " Secs "
        If Me.HideTime Then
            s = s + "hidden"
        Else
            s = s + "visible"
        End If
        s = s + "</li>"

        s = s + "<li>Unstrike: "
        If Me.Unstrike Then
            s = s + "enabled"
        Else
            s = s + "disabled"
        End If
        s = s + "</li>"
        s = s + "</td></tr></table>"
        Return s
    End Function
    ''' <summary>
    ''' Each call creates a new Font that the caller owns.
    ''' </summary>
    Public Function GetFont() As Font
        Dim myFont As Font

        ' The stored integer is cast back to the FontStyle flags that SetFont took from the font.
        myFont = New Font(m_sFontName, m_iFontSize, CType(m_iFontStyle, FontStyle))
        Return myFont

    End Function
    ''' <summary>
    ''' Only name, size and style are kept. CInt rounds the size to whole points with ties to even,
    ''' so 10.5 becomes 10 and 11.5 becomes 12.
    ''' </summary>
    Public Sub SetFont(ByVal value As Font)
        m_sFontName = value.Name
        m_iFontSize = CInt(value.Size)
        m_iFontStyle = value.Style
    End Sub
    ''' <summary>
    ''' Sets every field except Author and Modified. The constructor runs this, and XmlSerializer
    ''' also calls that constructor, so any value missing from a file keeps these defaults after
    ''' Load.
    ''' </summary>
    Private Sub Init()
        m_ID = -1
        m_sBez = ""
        m_iRows = 40
        m_iCols = 42
        m_sFind = "abq"
        m_sPool = "qwertzuiopasdfghjklyxcvbnm"
        m_iBlanks = 1
        m_sFontName = "Arial"
        m_iFontSize = 12
        m_iFontStyle = 0
        m_sForeColor = "-12582848"
        m_sBackColor = "-1"
        m_bUnstrike = True
        m_bHideTime = False
        m_bFullscreen = False
        m_iSeconds = 480

    End Sub

    ''' <summary>
    ''' Reads the file for the current name, retrying after any exception, such as another process
    ''' holding the file. It returns Nothing after the 100th failure; otherwise it returns the
    ''' deserialized object, which Load then copies.
    ''' </summary>
    Private Function DeSerialize() As clsABQConfig
        Dim oRet As clsABQConfig
        Dim iCtr As Integer
        Dim oSerializer As XmlSerializer
        Do
            Try
                oSerializer = _
                    New XmlSerializer(GetType(clsABQConfig))
                Using oStream As New FileStream(m_sBez + "." + SER_FILEEXTENSION, FileMode.Open)
                    Dim oSettings As New XmlReaderSettings()
                    ' With DTDs refused and no resolver, the reader does not process a DTD or
                    ' fetch external resources named in the file.
                    oSettings.DtdProcessing = DtdProcessing.Prohibit
                    oSettings.XmlResolver = Nothing
                    oRet = CType(oSerializer.Deserialize(XmlReader.Create(oStream, oSettings)), clsABQConfig)
                End Using
            Catch
                Application.DoEvents()
                iCtr = iCtr + 1
                oRet = Nothing
                If iCtr = 100 Then
                    Exit Do
                End If
            End Try
        Loop While (IsNothing(oRet))
        Return oRet

    End Function
    ''' <summary>
    ''' A StreamWriter opened with only a path replaces any existing file. Every exception is
    ''' reported as the file being in use and returns False.
    ''' </summary>
    Private Function Serialize() As Boolean
        Try
            ' XmlSerializer writes only public read-write properties. ID has no setter, so it does
            ' not go into the file.
            Dim oSerializer As New XmlSerializer(GetType(clsABQConfig))
            Using oStream As TextWriter = New StreamWriter(m_sBez + "." + SER_FILEEXTENSION)
                oSerializer.Serialize(oStream, Me)
                oStream.Close()
            End Using
            Return True
        Catch
            MessageBox.Show("Error: File is in use, Try again later.")
            Return False
        End Try
    End Function
#Region "Properties"
    Public Property Author() As String
        Get
            Return m_sAuthorEmail
        End Get
        Set(ByVal Value As String)
            m_sAuthorEmail = Value
        End Set
    End Property
    Public Property FontSize() As Integer
        Get
            Return m_iFontSize
        End Get
        Set(ByVal Value As Integer)
            m_iFontSize = Value
        End Set
    End Property
    Public Property FontStyle() As Integer
        Get
            Return m_iFontStyle
        End Get
        Set(ByVal Value As Integer)
            m_iFontStyle = Value
        End Set
    End Property
    Public Property FontFamily() As String
        Get
            Return m_sFontName
        End Get
        Set(ByVal Value As String)
            m_sFontName = Value
        End Set
    End Property
    Public ReadOnly Property ID() As Object
        Get
            Return m_ID
        End Get
    End Property
    Public Property Modified() As Date
        Get
            Return m_dtModified
        End Get
        Set(ByVal Value As Date)
            m_dtModified = Value
        End Set
    End Property
    Public Property Fullscreen() As Boolean
        Get
            Return m_bFullscreen
        End Get
        Set(ByVal Value As Boolean)
            m_bFullscreen = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting the name points Save, DeleteResults and DeSerialize at another file or other rows
    ''' without loading anything. A following Load of that same name then returns False.
    ''' </summary>
    Public Property Name() As String
        Get
            Return m_sBez
        End Get
        Set(ByVal Value As String)
            m_sBez = Value
        End Set
    End Property
    Public Property Rows() As Integer
        Get
            Return m_iRows
        End Get
        Set(ByVal Value As Integer)
            m_iRows = Value
        End Set
    End Property
    Public Property Cols() As Integer
        Get
            Return m_iCols
        End Get
        Set(ByVal Value As Integer)
            m_iCols = Value
        End Set
    End Property
    Public Property Blanks() As Integer
        Get
            Return m_iBlanks
        End Get
        Set(ByVal Value As Integer)
            m_iBlanks = Value
        End Set
    End Property
    Public Property Find() As String
        Get
            Return m_sFind
        End Get
        Set(ByVal Value As String)
            m_sFind = Value
        End Set
    End Property
    Public Property Pool() As String
        Get
            Return Me.m_sPool
        End Get
        Set(ByVal Value As String)
            Me.m_sPool = Value
        End Set
    End Property
    Public Property Unstrike() As Boolean
        Get
            Return m_bUnstrike
        End Get
        Set(ByVal Value As Boolean)
            m_bUnstrike = Value
        End Set
    End Property
    Public Property BackColor() As String
        Get
            Return m_sBackColor
        End Get
        Set(ByVal Value As String)
            m_sBackColor = Value
        End Set
    End Property
    Public Property ForeColor() As String
        Get
            Return m_sForeColor
        End Get
        Set(ByVal Value As String)
            m_sForeColor = Value
        End Set
    End Property
    Public Property Seconds() As Integer
        Get
            Return m_iSeconds
        End Get
        Set(ByVal Value As Integer)
            m_iSeconds = Value
        End Set
    End Property
    Public Property HideTime() As Boolean
        Get
            Return m_bHideTime
        End Get
        Set(ByVal Value As Boolean)
            m_bHideTime = Value
        End Set
    End Property
#End Region

End Class
