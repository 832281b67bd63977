''' <summary>
''' Hosts an HTML test in a WebBrowser and takes input from the page. With a name, the form loads
''' that configuration and builds a new test sheet. With an ID, it shows the stored result for that
''' ID. Page script reports marked characters through VBMarkCharacter, and links ending in ":SOLVE",
''' ":STARTNEWONE" or ":EXIT" are caught to show results, restart or close.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(True), System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Public Class frmRunTest
    Private m_oConfig As New clsABQConfig
    Private m_oTest As New ABQTest.clsABQTest
    ''' <summary>
    ''' Load reads this to choose between showing stored results for m_ID and starting a new test.
    ''' Only the ID constructor sets it.
    ''' </summary>
    Private m_bShowOldResults As Boolean = False
    Private m_ID As Integer
    Public Sub New(ByVal sBez As String)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        Me.InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_oConfig.Load(sBez)

    End Sub
    Public Sub New(ByVal iID As Integer)
        Me.InitializeComponent()
        m_ID = iID
        m_bShowOldResults = True
    End Sub

    ''' <summary>
    ''' Called from page script. The first two characters are the row, the next two the column,
    ''' e.g. "0312" gives row 3, column 12.
    ''' </summary>
    Public Sub VBMarkCharacter(ByVal sYYXX As String)
        Dim iRow As Integer
        Dim iCol As Integer


        iRow = Val(sYYXX.Substring(0, 2))
        iCol = Val(sYYXX.Substring(2, 2))

        ' Mark takes the column first, the reverse of the order in the string.
        m_oTest.Mark(iCol, iRow)
    End Sub


    Private Sub frmRunTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This lets page script call the public VBMarkCharacter on this form.
        Me.WebBrowser1.ObjectForScripting = Me


        If m_bShowOldResults Then
            Me.Text = "ABQ-Test Result"
            Me.WebBrowser1.DocumentText = m_oTest.GetHTML(m_ID)
        Else
            Me.StartTest()
        End If

    End Sub

    Private Sub StartTest()
        Dim sHTML As String = ""

        m_oTest.Config = m_oConfig
        m_oTest.FillCharArray()

        sHTML = m_oTest.GetTestSheetStr

        If m_oConfig.Fullscreen Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.Text = "Run ABQ-Test"
        End If

        Me.WebBrowser1.DocumentText = sHTML
    End Sub

    Private Sub ShowResults()
        Dim sHTML As String
        sHTML = m_oTest.GetResultStr

        Me.Text = "ABQ-Test Result"


        Me.WebBrowser1.DocumentText = sHTML
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating

        Dim sAdresse As String = e.Url.OriginalString
        Dim sParam() As String
        ' "about:blank" splits into "about" and "blank", matches no case and navigates normally.
        ' "x:SOLVE" gives "SOLVE" as the second part.
        sParam = sAdresse.Split(":")

        Select Case sParam(1)
            Case "SOLVE"
                ' Cancelling keeps the browser on the current page so the handler can load the
                ' next document itself.
                e.Cancel = True
                Call ShowResults()
            Case "STARTNEWONE"
                e.Cancel = True
                Call StartTest()
            Case "EXIT"
                e.Cancel = True
                Me.Close()
        End Select

    End Sub
End Class
