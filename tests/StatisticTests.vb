Imports ABQTest

Public Class StatisticTests
    Public Sub New()
        StartDatabase()
    End Sub

    Private Shared Function Has(ByVal oBmp As Bitmap, ByVal oColor As Color, Optional ByVal iX As Integer = -1) As Boolean
        For x As Integer = If(iX < 0, 0, iX) To If(iX < 0, oBmp.Width - 1, iX)
            For y As Integer = 0 To oBmp.Height - 1
                ' ToArgb is compared because Color equality also compares the colour's name, and
                ' GetPixel returns unnamed colours.
                If oBmp.GetPixel(x, y).ToArgb() = oColor.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub ChartDrawsTheCheckedSeriesOfStoredResults()
        Dim oConfig As clsABQConfig = NewConfig("CHART")
        oConfig.Modified = #1/2/2020#
        ' The first run has one 'a' left unstruck and no wrong strike.
        FinishRun(oConfig, 1, 0)
        ' The setup is changed before the second run.
        oConfig.Modified = #1/3/2020#
        FinishRun(oConfig, 0, 2)
        FinishRun(oConfig, 2, 1)

        Dim oStat As New clsABQStatistic
        oStat.Fill("CHART")
        Dim pic As New PictureBox With {.Image = New Bitmap(314, 163)}
        oStat.Clear(pic)
        ' The first flag is False, so no black series may be drawn, while blue and red must be.
        oStat.Show(pic, False, True, True)
        Assert.Equal(3, oStat.Count)
        ' 157 is 314 \ 2: three results leave two steps across the width.
        Assert.Equal(157, oStat.UnitWidth)
        Dim oBmp As Bitmap = pic.Image
        Assert.True(Has(oBmp, Color.Blue))
        Assert.True(Has(oBmp, Color.Red))
        Assert.False(Has(oBmp, Color.Black))
        ' Gray appears at x = 157, where the second result stands after the setup changed, and not
        ' at x = 0.
        Assert.True(Has(oBmp, Color.Gray, 157))
        Assert.False(Has(oBmp, Color.Gray, 0))
    End Sub

    <Fact>
    Public Sub ChartTakesMoreThanAHundredResults()
        For i As Integer = 1 To 102
            ' 102 runs push the count past 100.
            FinishRun(NewConfig("MANY"), i Mod 3, 0)
        Next
        Dim oStat As New clsABQStatistic
        oStat.Fill("MANY")
        Assert.Equal(102, oStat.Count)
        ' IDs come back in ascending, consecutive order, so ID(101) is 101 above ID(0).
        Assert.Equal(oStat.ID(0) + 101, oStat.ID(101))
    End Sub

    <Fact>
    Public Sub ChartOfASetupWithoutResultsStaysEmpty()
        Dim oStat As New clsABQStatistic
        ' A click on the chart before any setup is chosen finds no result.
        Assert.Equal(0, oStat.ID(0))
        oStat.Fill("NORESULTS")
        Dim pic As New PictureBox With {.Image = New Bitmap(314, 163)}
        oStat.Show(pic, True, True, True)
        ' Without results the width per step stays 0 and nothing is drawn, even with every flag
        ' True.
        Assert.Equal(0, oStat.UnitWidth)
        Assert.False(Has(pic.Image, Color.Black))
    End Sub
End Class
