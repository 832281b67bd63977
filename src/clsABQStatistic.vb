' Loads the stored results of one setting from the abq table and draws them as up to three line
' series on a PictureBox image. Fill must run before Show: it fills parallel arrays of times,
' wrong-checked counts, not-found counts and result IDs, flags each row whose configDate differs
' from the previous row, and tracks the value ranges through setMinMax. Show then widens any zero
' range in checkDeltas, places result i at x = i * UnitWidth, maps each value to a y through getY,
' and draws the chosen series. Show never clears the image, so without Clear a new chart is drawn
' over the old one.
Imports System.Data.SqlClient

Public Class clsABQStatistic
    Private m_apTime() As Point
    Private m_iTimes() As Integer
    Private m_iDeltaTime As Integer
    ''' <summary>
    ''' The minimum only ever goes down from 100, so the bottom of the time scale is the smaller of
    ''' 100 and the least time.
    ''' </summary>
    Private m_iMaxTime As Integer = 0
    Private m_iMinTime As Integer = 100

    Private m_apWC() As Point
    Private m_iWCs() As Integer
    Private m_apNF() As Point
    Private m_iNFs() As Integer

    Private m_apTot() As Point
    Private m_iTot As Integer
    Private m_iMaxTot As Integer = 0
    ''' <summary>
    ''' WC and NF share one scale. Its top is the largest WC+NF sum, and its bottom is the least
    ''' single WC or NF value, capped at 500.
    ''' </summary>
    Private m_iMinTot As Integer = 500
    Private m_iDeltaTot As Integer

    Private m_iCount As Integer = 0

    Private m_iIDs() As Integer
    ''' <summary>
    ''' Entry i is True when result i has a different configDate than result i-1; entry 0 is never
    ''' set.
    ''' </summary>
    Private m_bConfigChanged() As Boolean

    Private m_iClientWidth As Integer
    Private m_iClientHeight As Integer
    Private m_iUnitWidth As Integer

    Private m_oTest As New clsABQTest
    Private Const MAX_COLS = 100

    Public Sub New()
        ' Before the first Fill there are no results, and a click on the chart gets ID 0 as after
        ' an empty Fill.
        ReDim m_iIDs(MAX_COLS)
    End Sub

    ''' <summary>
    ''' Gives the database ID of result i. An i outside the array bounds throws an
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function ID(ByVal i As Integer) As Integer
        Return m_iIDs(i)
    End Function

    ''' <summary>
    ''' Replaces all earlier data. Each row, in the order the server returns it, becomes the next
    ''' index, and a null name is sent as an empty string.
    ''' </summary>
    Public Sub Fill(ByVal sConfigName)
        Using myConnection As New SqlConnection(m_oTest.GetConnectionString)
            Dim myReader As SqlDataReader
            Dim myCommand As SqlCommand
            Dim mySQL As String
            Dim sDate As String

            ' ReDim with an upper bound of MAX_COLS gives 101 slots; a setting with more result rows
            ' makes them grow by MAX_COLS more.
            ReDim m_iTimes(MAX_COLS)
            ReDim m_iWCs(MAX_COLS)
            ReDim m_iNFs(MAX_COLS)
            ReDim m_iIDs(MAX_COLS)
            ReDim m_bConfigChanged(MAX_COLS)
            reset()
            myConnection.Open()
            mySQL = "SELECT configDate,timeUsed,wrongChecked,notFound,ID FROM abq WHERE configName=@configName;"
            myCommand = New SqlCommand(mySQL, myConnection)
            myCommand.Parameters.AddWithValue("@configName", CStr(If(sConfigName, "")))
            myReader = myCommand.ExecuteReader()
            sDate = ""
            Do While myReader.Read()
                ' For example, the 102nd row arrives with m_iCount 101, which is above UBound 100,
                ' so all five arrays grow to upper bound 201.
                If m_iCount > UBound(m_iTimes) Then
                    ReDim Preserve m_iTimes(m_iCount + MAX_COLS)
                    ReDim Preserve m_iWCs(m_iCount + MAX_COLS)
                    ReDim Preserve m_iNFs(m_iCount + MAX_COLS)
                    ReDim Preserve m_iIDs(m_iCount + MAX_COLS)
                    ReDim Preserve m_bConfigChanged(m_iCount + MAX_COLS)
                End If
                ' The first row only records its date; later date changes flag the current index.
                If sDate <> myReader.Item(0).ToString Then
                    sDate = myReader.Item(0).ToString
                    If m_iCount > 0 Then
                        m_bConfigChanged(m_iCount) = True
                    End If
                End If
                ' GetInt16 and GetInt64 require smallint and bigint columns; the ID is narrowed to
                ' Integer.
                m_iTimes(m_iCount) = myReader.GetInt16(1)
                m_iWCs(m_iCount) = myReader.GetInt16(2)
                m_iNFs(m_iCount) = myReader.GetInt16(3)
                m_iIDs(m_iCount) = myReader.GetInt64(4)
                ' This must run before m_iCount advances, because setMinMax reads the row at
                ' m_iCount.
                setMinMax()
                m_iCount = m_iCount + 1
            Loop
            myReader.Close()
            myConnection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Fills the whole image with white at alpha 225 instead of fully opaque white.
    ''' </summary>
    Public Sub Clear(ByVal pic As PictureBox)
        Dim gr As Graphics
        gr = Graphics.FromImage(pic.Image)
        gr.Clear(Color.FromArgb(225, 255, 255, 255))
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the selected series onto pic.Image without clearing it, then refreshes pic. Result i
    ''' sits at x = i * UnitWidth; a result whose setup was changed gets a grey line at its x.
    ''' </summary>
    Public Sub Show(ByVal pic As PictureBox, ByVal bTime As Boolean, ByVal bWC As Boolean, ByVal bNF As Boolean)
        Dim gr As Graphics
        Dim i, x As Integer

        ' Runs before any scaling, so getY never divides by zero.
        checkDeltas()
        m_iClientWidth = pic.Image.Width
        m_iClientHeight = pic.Image.Height
        ' For example, a 400-pixel image with 5 results gives UnitWidth 100 and x values from 0 to
        ' 400. With 7 results, integer division gives 66 and puts the last point at 396. A single
        ' result gets 0 and is drawn as a dot.
        If m_iCount > 1 Then m_iUnitWidth = m_iClientWidth \ (m_iCount - 1) Else m_iUnitWidth = 0
        If m_iCount > 0 Then
            ReDim m_apTime(m_iCount - 1)
            ReDim m_apWC(m_iCount - 1)
            ReDim m_apNF(m_iCount - 1)
            gr = Graphics.FromImage(pic.Image)
            For i = 0 To m_iCount - 1
                x = i * m_iUnitWidth
                If m_bConfigChanged(i) Then gr.DrawLine(Pens.Gray, x, 0, x, m_iClientHeight)
                m_apTime(i) = New Point(x, getY(m_iTimes(i), m_iMinTime, m_iDeltaTime))
                m_apWC(i) = New Point(x, getY(m_iWCs(i), m_iMinTot, m_iDeltaTot))
                m_apNF(i) = New Point(x, getY(m_iNFs(i), m_iMinTot, m_iDeltaTot))
            Next
            If bTime Then drawSeries(gr, Pens.Black, m_apTime)
            If bWC Then drawSeries(gr, Pens.Blue, m_apWC)
            If bNF Then drawSeries(gr, Pens.Red, m_apNF)
            gr.Dispose()
        End If
        pic.Refresh()
    End Sub

    ''' <summary>
    ''' With height 201 and a widened range of min 299 and delta 2, a time of 300 gives 200 -
    ''' 1*200\2 = 100, the middle row. Multiplying before the \ keeps precision.
    ''' </summary>
    Private Function getY(ByVal iValue As Integer, ByVal iMin As Integer, ByVal iDelta As Integer) As Integer
        ' The minimum lies on the bottom row, min + delta on the top row.
        Return (m_iClientHeight - 1) - (iValue - iMin) * (m_iClientHeight - 1) \ iDelta
    End Function

    Private Sub drawSeries(ByVal gr As Graphics, ByVal oPen As Pen, ByVal ap() As Point)
        ' A single result has no line to draw, so it is marked by a dot.
        If ap.Length > 1 Then
            gr.DrawLines(oPen, ap)
        Else
            gr.FillRectangle(New SolidBrush(oPen.Color), ap(0).X, ap(0).Y - 1, 3, 3)
        End If
    End Sub

    ''' <summary>
    ''' m_iDeltaTime is left alone here because setMinMax recomputes it for every row.
    ''' </summary>
    Private Sub reset()
        m_iCount = 0
        m_iMaxTime = 0
        m_iMinTime = 100
        m_iMaxTot = 0
        m_iMinTot = 500
    End Sub

    ''' <summary>
    ''' A zero time range moves min and max one step apart each way, so equal times sit at
    ''' mid-height. A zero total range raises the maximum by one, so equal values sit on the bottom
    ''' row. Once the ranges are non-zero, repeated calls change nothing.
    ''' </summary>
    Private Sub checkDeltas()
        If m_iDeltaTime = 0 Then
            m_iMinTime = m_iMinTime - 1
            m_iMaxTime = m_iMaxTime + 1
            m_iDeltaTime = 2
        End If

        m_iDeltaTot = m_iMaxTot - m_iMinTot
        If m_iDeltaTot = 0 Then
            m_iDeltaTot = 1
            m_iMaxTot = m_iMaxTot + 1
        End If

    End Sub

    Private Sub setMinMax()
        If m_iMaxTime < m_iTimes(m_iCount) Then m_iMaxTime = m_iTimes(m_iCount)
        If m_iMinTime > m_iTimes(m_iCount) Then m_iMinTime = m_iTimes(m_iCount)
        m_iDeltaTime = m_iMaxTime - m_iMinTime
        If m_iMaxTot < m_iWCs(m_iCount) + m_iNFs(m_iCount) Then m_iMaxTot = m_iWCs(m_iCount) + m_iNFs(m_iCount)
        If m_iMinTot > m_iWCs(m_iCount) Then m_iMinTot = m_iWCs(m_iCount)
        If m_iMinTot > m_iNFs(m_iCount) Then m_iMinTot = m_iNFs(m_iCount)
    End Sub

#Region "Properties"
    Public ReadOnly Property Count() As Integer
        Get
            Return m_iCount
        End Get
    End Property
    ''' <summary>
    ''' The pixel distance between neighbouring results, as computed by the last Show.
    ''' </summary>
    Public ReadOnly Property UnitWidth() As Integer
        Get
            Return m_iUnitWidth
        End Get
    End Property
#End Region


End Class
