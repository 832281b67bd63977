Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

' The tests share the working folder, the registry and the program's shared fields: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers of the tests: the SQL Server stand-in, started once on the port that the tests'
''' app.config names, over a new database file; and a run taken the way frmRunTest takes it.
''' </summary>
Module TestEnv
    Private m_oServer As SqlServer.TdsServer

    Sub StartDatabase()
        If m_oServer IsNot Nothing Then Exit Sub
        Dim oConn As New SqlConnectionStringBuilder(New ABQTest.clsABQTest().GetConnectionString())
        Dim sDb As String = Path.Combine(Path.GetTempPath(), "abqtest-" & Guid.NewGuid().ToString("N") & ".db")
        m_oServer = New SqlServer.TdsServer(sDb, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testresults.sql"))
        m_oServer.Start(CInt(oConn.DataSource.Split(","c)(1)))
    End Sub

    ''' <summary>
    ''' The cells of a test sheet: row, column and character, from the ids ABQrrcc.
    ''' </summary>
    Function Cells(ByVal sSheet As String) As List(Of Tuple(Of Integer, Integer, String))
        Return Regex.Matches(sSheet, "ID=ABQ(\d\d)(\d\d) >&nbsp;(.)&nbsp;").Cast(Of Match)().
            Select(Function(m) Tuple.Create(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), m.Groups(3).Value)).ToList()
    End Function

    ''' <summary>
    ''' Runs a setup: every character to find is struck except the first iMissed of them, and the
    ''' first iWrong other characters are struck too. Returns the result page, which is stored.
    ''' </summary>
    Function FinishRun(ByVal oConfig As ABQTest.clsABQConfig, ByVal iMissed As Integer, ByVal iWrong As Integer) As String
        Dim oTest As New ABQTest.clsABQTest With {.Config = oConfig}
        oTest.FillCharArray()
        Dim aCells = Cells(oTest.GetTestSheetStr())
        Dim aFind = aCells.Where(Function(c) oConfig.Find.Contains(c.Item3)).ToList()
        Dim aOther = aCells.Where(Function(c) Not oConfig.Find.Contains(c.Item3)).ToList()
        For Each c In aFind.Skip(iMissed).Concat(aOther.Take(iWrong))
            oTest.Mark(c.Item2, c.Item1)
        Next
        Return oTest.GetResultStr()
    End Function

    Function NewConfig(ByVal sName As String) As ABQTest.clsABQConfig
        Return New ABQTest.clsABQConfig With {.Name = sName, .Rows = 10, .Cols = 10, .Find = "a", .Pool = "abc", .Seconds = 60, .Modified = Now}
    End Function
End Module
