Imports ABQTest

Public Class RunTests
    Public Sub New()
        ' StartDatabase returns at once after its first call, so every test class shares one
        ' server and one database file, and results stored by earlier tests stay in it.
        StartDatabase()
    End Sub

    Private Shared Function Field(ByVal oStat As clsABQStatistic, ByVal sName As String) As Array
        ' Reads a private per-result array of the statistic by name; each array is indexed like
        ' ID, so index 0 is the first stored result.
        Return GetType(clsABQStatistic).GetField(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oStat)
    End Function

    <Fact>
    Public Sub SheetHoldsTheGridAndTheResultCountsMarks()
        Dim oConfig As clsABQConfig = NewConfig("RULES")
        Dim oTest As New clsABQTest With {.Config = oConfig}
        oTest.FillCharArray()
        Dim sSheet As String = oTest.GetTestSheetStr()
        Dim aCells = Cells(sSheet)
        ' NewConfig sets 10 rows by 10 columns, so the sheet must hold 100 cells.
        Assert.Equal(100, aCells.Count)
        Assert.All(aCells, Sub(c) Assert.Contains(c.Item3, oConfig.Pool))
        Assert.Contains("Click all '<span class='q'>a</span>'.", sSheet)

        Dim aFind = aCells.Where(Function(c) c.Item3 = "a").ToList()
        ' The first one is left, the second struck and unstruck again, the rest struck; one other wrongly.
        oTest.Mark(aFind(1).Item2, aFind(1).Item1)
        For Each c In aFind.Skip(1)
            ' Skip(1) includes aFind(1) again, so that cell is struck twice and ends unstruck,
            ' leaving aFind(0) and aFind(1) as the 2 not found.
            oTest.Mark(c.Item2, c.Item1)
        Next
        Dim oOther = aCells.First(Function(c) c.Item3 <> "a")
        oTest.Mark(oOther.Item2, oOther.Item1)

        Dim sResult As String = oTest.GetResultStr()
        Assert.Contains("<b>Errors:&nbsp;3</b>", sResult)
        Assert.Contains("Not&nbsp;found:&nbsp;2", sResult)
        Assert.Contains("Wrong&nbsp;strike:&nbsp;1", sResult)
        ' The wrong strike on oOther is not counted here, so only struck 'a' cells carry this
        ' exact style; with 12 'a' cells the count is 10.
        Assert.Equal(aFind.Count - 2, CountOf(sResult, "style='text-decoration:line-through;' "))
    End Sub

    Private Shared Function CountOf(ByVal s As String, ByVal sPart As String) As Integer
        ' The removed length divided by the part's length gives the count, e.g. a 20-character
        ' string losing two 5-character parts gives (20 - 10) \ 5 = 2.
        Return (s.Length - s.Replace(sPart, "").Length) \ sPart.Length
    End Function

    <Fact>
    Public Sub RunFinishedInTheRunWindowIsStoredAndItsPageComesBack()
        ChDir(Path.GetTempPath())
        Dim oConfig As clsABQConfig = NewConfig("STORED")
        ' The file name is relative, so it is deleted and saved in the temp folder set just above.
        File.Delete("STORED.TCF")
        oConfig.Save()
        Dim oStat As New clsABQStatistic
        Using frm As New frmRunTest("STORED")
            frm.Show()
            ' The page script strikes all but one character to find, and one other; then SOLVE.
            Dim oTest As clsABQTest = GetType(frmRunTest).GetField("m_oTest", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)
            Dim aCells = Cells(oTest.GetTestSheetStr())
            For Each c In aCells.Where(Function(x) x.Item3 = "a").Skip(1).Concat(aCells.Where(Function(x) x.Item3 <> "a").Take(1))
                ' The id is two-digit row then two-digit column, e.g. row 3, column 7 gives
                ' "0307", as in the ids ABQrrcc.
                frm.VBMarkCharacter(Format(c.Item1, "00") & Format(c.Item2, "00"))
            Next
            ' Calls the private handler with the about:SOLVE address the page sends, which ends
            ' the run and stores it.
            GetType(frmRunTest).GetMethod("WebBrowser1_Navigating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(frm, {frm.WebBrowser1, New WebBrowserNavigatingEventArgs(New Uri("about:SOLVE"), "")})
        End Using
        oStat.Fill("STORED")
        Assert.Equal(1, oStat.Count)
        Assert.Equal(0, Field(oStat, "m_iTimes")(0))
        ' One other character struck and one 'a' left give one entry in each array.
        Assert.Equal(1, Field(oStat, "m_iWCs")(0))
        Assert.Equal(1, Field(oStat, "m_iNFs")(0))
        ' The page is rebuilt from the stored result's ID alone, without the form.
        Dim sPage As String = New clsABQTest().GetHTML(oStat.ID(0))
        Assert.Contains("ABQ-Test: STORED", sPage)
        Assert.Contains("Not&nbsp;found:&nbsp;1", sPage)
        ' The stored page has no button for a new run.
        Assert.DoesNotContain("STARTNEWONE", sPage)
    End Sub

    <Fact>
    Public Sub DeletingRemovesOnlyThatSetupsResults()
        For Each sName As String In {"DELA", "DELB", "DELC", "DELD"}
            FinishRun(NewConfig(sName), 0, 0)
        Next
        Call New clsABQTest("DELA").Delete()
        NewConfig("DELB").DeleteResults()
        Call New clsABQTest().DeleteResults("DELD")
        Dim oStat As New clsABQStatistic
        For Each oCase In {Tuple.Create("DELA", 0), Tuple.Create("DELB", 0), Tuple.Create("DELC", 1), Tuple.Create("DELD", 0)}
            oStat.Fill(oCase.Item1)
            ' Only DELC was never deleted, so it alone keeps its one run.
            Assert.Equal(oCase.Item2, oStat.Count)
        Next
    End Sub

    <Fact>
    Public Sub NamedColoursGoIntoThePageAsHex()
        HTMLSetBGColor(Color.White)
        HTMLSetColor(Color.Navy)
        ' Navy is red 0, green 0, blue 128, giving #000080; the hex is written in lower case.
        Assert.Contains("color:#000080; background-color:#ffffff;", StartHTML())
    End Sub
End Class
