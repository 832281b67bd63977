Imports System.Configuration
Imports System.Data.SqlClient

Public Class clsABQTest

    ''' <summary>
    ''' Replaced wholesale through Config, so a new configuration takes effect only once
    ''' FillCharArray rebuilds the grid from it.
    ''' </summary>
    Private m_oConfig As New clsABQConfig 'The configuration of the current test

    Private m_dtDate As Date 'Date and time of the test saved in the database
    Private m_ID As Integer 'ID of the test

    Private m_sHTMLSheet As String 'The testsheet as html code
    ''' <summary>
    ''' One string per grid row, each Cols characters long; indexed by row, then by character
    ''' position within the string.
    ''' </summary>
    Private m_sa() As String 'The array with the characters of the test


    ''' <summary>
    ''' Indexed column first, then row (m_ba(col, row)), the reverse of m_sa; a nonzero entry means
    ''' the cell is marked. The constructors size it 101 by 101 until FillCharArray resizes it to
    ''' the configured grid.
    ''' </summary>
    Private m_ba(,) As Integer 'The array with the characters that are marked.

    'Count variables for the analysis
    Private m_iCountFehler As Integer
    Private m_iCountNotFound As Integer
    Private m_iCountWrongChecked As Integer
    ''' <summary>
    ''' Set when GetTestSheetStr builds the sheet; GetResultStr measures the elapsed time from here.
    ''' </summary>
    Private m_dtStarttime As Date
    ''' <summary>
    ''' Share of the configured time limit, e.g. 45 s used of 60 s gives 0.75, shown as 75.0% and
    ''' saved as 75.
    ''' </summary>
    Private m_fTimeUsed As Single

    Sub New()
        m_ba = New Integer(100, 100) {}
    End Sub

    ''' <summary>
    ''' Only the name is set on the default configuration; assigning Config afterwards replaces it.
    ''' </summary>
    Sub New(ByVal sName As String)
        m_ba = New Integer(100, 100) {}
        m_oConfig.Name = sName
    End Sub


    ''' <summary>
    ''' An absent connection-string entry yields "" rather than an exception here, so any failure
    ''' surfaces later when the connection is opened.
    ''' </summary>
    Public Function GetConnectionString() As String
        'Retrieves the connectionsstring for database access.

        Dim sConnect As String = ""
        Dim oSetting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("ABQTest.My.MySettings.testresultsConnectionString")
        If Not (oSetting Is Nothing) Then
            sConnect = oSetting.ConnectionString
        End If

        Return sConnect

    End Function

    ''' <summary>
    ''' Removes every stored result whose configName matches; a Nothing name is sent as "". The
    ''' count comes from RecordsAffected when no row is returned, otherwise from the first column of
    ''' the returned row.
    ''' </summary>
    Public Function DeleteResults(ByVal sConfig As String) As Integer


        Dim iCount As Integer


        Using connection As SqlConnection = New SqlConnection(GetConnectionString())

            connection.Open()

            Dim sSQL As String = "DELETE FROM abq WHERE configName=@name;"

            Dim command As SqlCommand = New SqlCommand(sSQL, connection)

            command.Parameters.AddWithValue("@name", If(sConfig, ""))

            Dim reader As SqlDataReader = command.ExecuteReader()

            If Not (reader.Read()) Then
                iCount = reader.RecordsAffected
            Else
                iCount = reader.Item(0)
            End If

        End Using
        Return iCount

    End Function


    ''' <summary>
    ''' Returns the stored HTMLText of the result row with this ID, or "" when no row matches.
    ''' </summary>
    Public Function GetHTML(ByVal iID As Integer) As String


        Dim sHTML As String


        Using connection As SqlConnection = New SqlConnection(GetConnectionString())

            connection.Open()

            Dim sSQL As String = "SELECT HTMLText FROM abq WHERE ID=" & iID & ";"

            Dim command As SqlCommand = New SqlCommand(sSQL, connection)

            Dim reader As SqlDataReader = command.ExecuteReader()

            If Not (reader.Read()) Then
                sHTML = ""
            Else
                sHTML = reader.Item(0).ToString
            End If

        End Using

        Return sHTML

    End Function


    ''' <summary>
    ''' Not on an Integer is bitwise, so each call flips a cell between 0 and -1; GetResultCell
    ''' reads any nonzero value as marked. The arguments are column then row, matching m_ba's
    ''' layout.
    ''' </summary>
    Public Sub Mark(ByVal iX As Integer, ByVal iY As Integer)
        m_ba(iX, iY) = Not (m_ba(iX, iY))
    End Sub


    ''' <summary>
    ''' Must run before GetTestSheetStr or GetResultStr, which both read m_sa.
    ''' </summary>
    Public Sub FillCharArray()

        Dim i As Short
        Dim ii As Short
        Dim iEnd As Integer
        iEnd = m_oConfig.Pool.Length - 1

        ' Seeds Rnd from the system timer, so each call produces a different grid.
        Randomize()

        ReDim m_sa(m_oConfig.Rows + 1)
        ' ReDim without Preserve discards every mark from a previous run; both arrays keep spare
        ' slots beyond Rows and Cols.
        ReDim m_ba(m_oConfig.Cols + 1, m_oConfig.Rows + 1)

        For i = 0 To m_oConfig.Rows - 1
            m_sa(i) = ""
            For ii = 0 To m_oConfig.Cols - 1
                ' Rnd() lies in [0, 1), so the index runs from 0 to iEnd; e.g. a 4-character pool
                ' gives Int(4 * Rnd()) in 0..3, each character equally likely.
                m_sa(i) = m_sa(i) + m_oConfig.Pool.Substring(Int((iEnd + 1) * Rnd()), 1)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Renders the clickable test page from m_sa and restarts the timer; GetTestRow supplies one
    ''' table row per grid row.
    ''' </summary>
    Public Function GetTestSheetStr() As String
        'Sets the test sheet.

        Dim color As Drawing.Color
        ' Any exception from the color conversion or the style setters is swallowed, so the sheet
        ' is still produced with whatever styling was already in place.
        Try
            'Configure the appearance of the sheet.
            color = Drawing.Color.FromArgb(m_oConfig.BackColor)
            HTMLSetBGColor(color)
            color = Drawing.Color.FromArgb(m_oConfig.ForeColor)
            HTMLSetColor(color)
            HTMLSetFontFamily(m_oConfig.FontFamily)
            HTMLSetFontSize(m_oConfig.FontSize)

        Catch
        End Try

        Dim sSheet As String
        Dim i As Integer

        sSheet = GetHeader(True)

        sSheet += "<tr align=center>"
        ' The Zeit field is emitted in both branches; only its input type changes.
        If Not (m_oConfig.HideTime) Then
            sSheet += "  <td ><p><form name='Anzeige' action=''><input type='text' size='6' name='Zeit' value='00:00'></form></td>"
        Else
            sSheet += "  <td ><p><form name='Anzeige' action=''><input type='hidden' size='6' name='Zeit' value='00:00'></form></td>"
        End If
        sSheet += "</tr>"

        sSheet += "<tr align=center>"
        sSheet += "  <td  >"
        sSheet += GetTestRegelnStr()
        sSheet += "</td></tr>"

        sSheet += "<tr align=center>"
        sSheet += "  <td  ><p>&nbsp;</td>"
        sSheet += "</tr>"

        ' Spacing grows 8 pixels per Blanks step, e.g. Blanks = 2 gives cellspacing=16.
        sSheet += "<tr align=center border=0><td colspan=" & 1 & "><table cellspacing=" & m_oConfig.Blanks * 8 & ">"

        For i = 0 To m_oConfig.Rows - 1
            sSheet += "<tr align=center border=0>"
            sSheet += GetTestRow(i)
            sSheet += "</tr>"
        Next


        sSheet += "</table></td></tr>"
        sSheet += "<tr align=center>"
        'Correct tthe hrefs in accordance with the code in the javascripts and the forward page.
        sSheet += "<td colspan=" & 1 & "><p><a class='button' href='SOLVE' ID='SOLVEBUTTON'>Click here when finished</a></td></tr>"

        sSheet += GetFooter()

        ' Timing starts when the HTML is generated, not when the user first sees it.
        m_dtStarttime = Now


        Return sSheet

    End Function

    ''' <summary>
    ''' Each call rescores the marks, inserts one result row through Save, and returns the printable
    ''' page. The stored copy and the returned copy differ only in the "New ABQ-Test" link, which
    ''' the stored copy omits; both get the same statistics tail and footer.
    ''' </summary>
    Public Function GetResultStr() As String
        'Creates the result sheet of the test.

        m_iCountFehler = 0
        m_iCountNotFound = 0
        m_iCountWrongChecked = 0

        Dim i As Short
        Dim ii As Short

        Dim sSheet As String

        sSheet = GetHeader(False)


        sSheet += "<tr align=center>"
        sSheet += "  <td  >"
        sSheet += "<p>&nbsp;</td>"
        sSheet += "</tr>"

        sSheet += "<tr align=center border=0><td ><table cellspacing=" & m_oConfig.Blanks * 8 & ">"

        For i = 0 To m_oConfig.Rows - 1
            sSheet += "<tr align=center border=0>"
            For ii = 0 To m_oConfig.Cols - 1
                sSheet += GetResultCell(i, ii)
            Next
            sSheet += "</tr>"
        Next


        sSheet += "</table></td></tr>"

        Dim sSheetWithoutFooter As String
        ' Snapshot taken before the "New ABQ-Test" link is appended; this version is the one
        ' stored.
        sSheetWithoutFooter = sSheet

        sSheet += "<tr align=center>"
        'Correct tthe hrefs in accordance with the code in the javascripts and the forward page.
        sSheet += "<td ><p><a  class='button' href='STARTNEWONE'>New ABQ-Test</a></td>  </tr>"

        Dim sSheetPrint As String
        ' The returned version keeps the link.
        sSheetPrint = sSheet

        ' From here sSheet holds only the shared tail, later appended to both copies.
        sSheet = ""
        sSheet += "<tr align=center>"
        sSheet += "<td ><a  class='button' href='EXIT'>Exit</a></td></tr>"

        sSheet += "<tr >"
        sSheet += "  <td  >"

        sSheet += "<table border=0 width=100%><tr><td width=*  >"

        Dim iTimeUsed As Integer

        'Show the time used for the test.
        iTimeUsed = DateDiff(DateInterval.Second, m_dtStarttime, Now)

        sSheet += "Starttime:<br />" & m_dtStarttime & "<br />Finishtime:<br />" & Now

        sSheet += "</td><td  width=10px  >"
        sSheet += "&nbsp;"
        sSheet += "</td><td  width=*  >"
        sSheet += "<b>Errors:&nbsp;" & m_iCountFehler & "</b>"
        sSheet += "<br />Not&nbsp;found:&nbsp;" & m_iCountNotFound & ""
        sSheet += "<br />Wrong&nbsp;strike:&nbsp;" & m_iCountWrongChecked & ""
        ' The / operator performs floating-point division, e.g. 90 s against a limit of 60 gives
        ' 1.5, shown as 150.0%.
        m_fTimeUsed = iTimeUsed / m_oConfig.Seconds
        sSheet += "<br />Time&nbsp;used:&nbsp;" & Format(m_fTimeUsed, "0.0%")
        sSheet += "</td><td   width=190px align=right>"
        sSheet += m_oConfig.GetFootnoteTable()
        sSheet += "</td></tr></table>"

        sSheet += "</td></tr>"
        sSheet += GetFooter()

        sSheetWithoutFooter += sSheet
        sSheetPrint += sSheet

        ' Save reads this field, so it must be set before the call.
        m_sHTMLSheet = sSheetWithoutFooter
        ' Save reports its own errors in a message box, so the page is returned even when storing
        ' fails.
        Save()

        Return sSheetPrint

    End Function

    ''' <summary>
    ''' Removes all results for the current configuration's name. It returns True on success; after
    ''' an exception it shows the message and falls through to the default False.
    ''' </summary>
    Public Function Delete() As Boolean

        Using connection As SqlConnection = New SqlConnection(GetConnectionString())

            Try

                connection.Open()

                Dim sSQL As String = "DELETE FROM abq WHERE configName=@configName;"

                Dim command As SqlCommand = New SqlCommand(sSQL, connection)

                command.Parameters.AddWithValue("@configName", If(m_oConfig.Name, ""))

                command.ExecuteNonQuery()

                connection.Close()
                Return True

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End Using
    End Function

    ''' <summary>
    ''' Setting this does not resize m_sa or m_ba; call FillCharArray afterwards.
    ''' </summary>
    Public Property Config As clsABQConfig
        Get
            Return m_oConfig
        End Get
        Set(value As clsABQConfig)
            m_oConfig = value
        End Set
    End Property


    ''' <summary>
    ''' Inserts one result row. The total error count has no column of its own, since it equals
    ''' wrongChecked plus notFound.
    ''' </summary>
    Private Function Save() As Boolean
        Using connection As SqlConnection = New SqlConnection(GetConnectionString())

            Try

                connection.Open()

                Dim sSQL As String = "INSERT INTO abq(configName,configDate,timeUsed, testDate,wrongChecked,notFound,HTMLText) " & _
                    "VALUES(@configName,@configDate,@timeUsed, @testDate,@wrongChecked,@notFound,@HTMLText)"

                Dim command As SqlCommand = New SqlCommand(sSQL, connection)

                ' create named parameter 
                command.Parameters.Add(New SqlParameter("@configName", SqlDbType.Text)).Value = m_oConfig.Name
                command.Parameters.Add(New SqlParameter("@configDate", SqlDbType.DateTime)).Value = m_oConfig.Modified
                ' Stored as a percentage, e.g. 0.75 becomes 75.
                command.Parameters.Add(New SqlParameter("@timeUsed", SqlDbType.Float)).Value = m_fTimeUsed * 100.0
                ' testDate is the save time, not m_dtStarttime.
                command.Parameters.Add(New SqlParameter("@testDate", SqlDbType.DateTime)).Value = Now
                command.Parameters.Add(New SqlParameter("@wrongChecked", SqlDbType.Int)).Value = m_iCountWrongChecked
                command.Parameters.Add(New SqlParameter("@notFound", SqlDbType.Int)).Value = m_iCountNotFound

                ' The parameter size is taken from the current HTML length, so the whole sheet is
                ' sent.
                command.Parameters.Add("@HTMLText", SqlDbType.Text, m_sHTMLSheet.Length).Value = m_sHTMLSheet

                command.ExecuteNonQuery()


                connection.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End Using

    End Function


    ''' <summary>
    ''' Scores one cell (i = row, ii = column) with four outcomes: target unmarked is red and counts
    ''' as not found; target marked is struck through; non-target marked is red, struck through and
    ''' counts as a wrong strike; non-target unmarked is plain.
    ''' </summary>
    Private Function GetResultCell(ByVal i As Integer, ByVal ii As Integer) As String


        Dim sCell As String
        Dim sFarbe As String = ""

        sCell = ""

        ' Membership test of this single character in the target set Find.
        If m_oConfig.Find.Contains(m_sa(i).Substring(ii, 1)) Then
            ' m_ba is indexed column first, hence (ii, i).
            If Not (m_ba(ii, i)) Then
                sFarbe = " style='background-color:#FFAAAA; color:#000000' "
                m_iCountFehler = m_iCountFehler + 1
                m_iCountNotFound = m_iCountNotFound + 1
            Else
                sFarbe = " style='text-decoration:line-through;' "
            End If
        Else
            If m_ba(ii, i) Then
                sFarbe = " style='background-color:#FFAAAA; color:#000000; text-decoration:line-through;' "
                m_iCountFehler = m_iCountFehler + 1
                m_iCountWrongChecked = m_iCountWrongChecked + 1
            Else
                sFarbe = " style='text-decoration:none;' "
            End If
        End If

        sCell += "<td class='q' " & sFarbe & ">&nbsp;" & m_sa(i).Substring(ii, 1) & "&nbsp;</td>"


        Return sCell

    End Function


    ''' <summary>
    ''' The test sheet gets the timed page start plus the strike script configured by Unstrike; the
    ''' result sheet uses the plain start. Both open the outer centered table that GetFooter closes.
    ''' </summary>
    Private Function GetHeader(ByVal bWithTimeout As Boolean) As String
        Dim sCell As String = ""

        If (bWithTimeout) Then
            sCell = StartHTMLWithTimeout(m_oConfig.Seconds, "")
            sCell += AddJavaTextStrike(m_oConfig.Unstrike)
        Else
            sCell = StartHTML("", "")
        End If

        sCell += "<center><table cellspacing=1 cellpadding=1><tr valign=top>"
        sCell += "<td class='title'>"
        sCell += "<br />"
        sCell += "<center><h2>ABQ-Test: " & m_oConfig.Name & "</h2>"
        sCell += "</center></td></tr>"
        Return sCell
    End Function

    ''' <summary>
    ''' Closes the table opened by GetHeader, then ends the page.
    ''' </summary>
    Private Function GetFooter() As String
        Dim sSheet As String = ""
        sSheet += "<tr><td><center>"
        sSheet += "</center>"
        sSheet += "<p>"
        sSheet += "</td>"
        sSheet += "</tr>"
        sSheet += "</table></center>"

        sSheet += EndHTML()
        Return sSheet
    End Function


    ''' <summary>
    ''' Cell IDs are "ABQ" plus the two-digit row and two-digit column, e.g. row 3, column 12 gives
    ''' ABQ0312.
    ''' </summary>
    Private Function GetTestRow(ByVal i As Integer) As String

        Dim ii As Integer
        Dim sRow As String = ""

        For ii = 0 To m_oConfig.Cols - 1
            sRow += "<td class='q' style='text-decoration=none' onClick='doMark();' ID=ABQ" & Format(i, "00") & Format(ii, "00") & " >&nbsp;"
            sRow += m_sa(i).Substring(ii, 1)
            sRow += "&nbsp;</td>"
        Next
        Return sRow
    End Function

    ''' <summary>
    ''' Builds the instruction sentence listing every Find character. For "abc" the loop adds 'a'
    ''' and exits with ii = 1, so the last two steps add 'b' and 'c', giving "Click all 'a','b' and
    ''' 'c'". Cases 1 and 2 leave a span open that the text after the Select closes.
    ''' </summary>
    Private Function GetTestRegelnStr() As String

        Dim ii As Integer

        Dim sRegeln As String
        sRegeln = "Click all "
        Select Case m_oConfig.Find.Length
            Case 1
                sRegeln += "'<span class='q'>" & m_oConfig.Find
            Case 2
                sRegeln += "'<span class='q'>" & m_oConfig.Find.Substring(0, 1) & "</span>' and '<span class='q'>" & m_oConfig.Find.Substring(1, 1)
            Case Else
                For ii = 0 To m_oConfig.Find.Length - 3
                    sRegeln += "'<span class='q'>" & m_oConfig.Find.Substring(ii, 1) & "</span>',"
                Next
                sRegeln += "'<span class='q'>" & m_oConfig.Find.Substring(ii, 1) & "</span>' and "
                sRegeln += "'<span class='q'>" & m_oConfig.Find.Substring(ii + 1, 1)
        End Select
        ' With Unstrike set the word "once" is omitted.
        If (m_oConfig.Unstrike) Then
            sRegeln += "</span>'. "
        Else
            sRegeln += "</span>' once. "
        End If
        sRegeln += " Don't click other characters/symbols ! "
        Return sRegeln
    End Function

End Class
