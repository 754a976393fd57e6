''' <summary>
''' Runs the speed-test timer on real and on scripted speedtest output, then checks the text boxes,
''' the result list and the chart series. The scripted runs print exactly the given text, so they
''' can test missing fields, text that is not JSON and empty output. The checks cover parsing, the
''' conversion to Mbps, the zero fallbacks and the limits on the list and the chart.
''' </summary>
Public Class SpeedTestTests
    <Fact>
    Sub SpeedTestShowsAndPlotsEachMeasuredResult()
        Using main As frmMain = Start()
            RunSpeedTest(main)
            Assert.StartsWith("{", main.txtJson.Text)
            Assert.True(CDbl(main.txtDownload.Text) > 0 AndAlso CDbl(main.txtUpload.Text) > 0 AndAlso CDbl(main.txtLatency.Text) > 0)
            Assert.Matches("^\d\d/\d\d \d\d:\d\d     D: [\d.]+    U: [\d.]+    L: [\d.]+$", main.lstResults.Items(0))
            RunSpeedTest(main)
            Assert.Equal(2, main.lstResults.Items.Count)
            Assert.All(main.Chart1.Series, Sub(s) Assert.Equal(2, s.Points.Count))
        End Using
    End Sub

    <Fact>
    Sub BandwidthShowsInMbpsAndMissingOrUnreadableValuesAsZero()
        Using main As frmMain = Start()
            RunSpeedTest(main, "{""download"":{""bandwidth"":12500000},""upload"":{}}")
            ' 12500000 bytes/s × 8 / 1000000 = 100 Mbps. The empty upload object and the missing
            ' ping both give 0.
            Assert.Equal({"100", "0", "0"}, {main.txtDownload.Text, main.txtUpload.Text, main.txtLatency.Text})
            RunSpeedTest(main, "Error: no servers")
            ' Output that is not JSON is expected to give zeros, not an error.
            Assert.Equal({"0", "0", "0"}, {main.txtDownload.Text, main.txtUpload.Text, main.txtLatency.Text})
        End Using
    End Sub

    <Fact>
    Sub EmptyOutputIsNoConnectionAndPlotsZeros()
        Using main As frmMain = Start()
            RunSpeedTest(main, "")
            Assert.Equal("COULD NOT CONNECT TO NETWORK", main.txtJson.Text)
            Assert.Equal("Could Not Connect to Network", main.lstResults.Items(0))
            ' A failed run still adds exactly one point per series, at 0.
            Assert.All(main.Chart1.Series, Sub(s) Assert.Equal(0.0, s.Points.Single().Item2))
        End Using
    End Sub

    <Fact>
    Sub ChartAndListKeepTheirLimitsNewestOnTop()
        Settings.MaxPoints = 3
        Using main As frmMain = Start()
            For i As Integer = 1 To 1000
                main.lstResults.Items.Add("old")
            Next
            For i As Integer = 1 To 4
                RunSpeedTest(main)
            Next
            Assert.All(main.Chart1.Series, Sub(s) Assert.Equal(3, s.Points.Count))
            Assert.Equal(1000, main.lstResults.Items.Count)
            ' The four new results go on top, so the first four lines are results and the fifth is
            ' an old filler line. The count stays at 1000 while each series keeps only MaxPoints =
            ' 3 points.
            Assert.Equal({True, True, True, True, False}, main.lstResults.Items.Cast(Of String).Take(5).Select(Function(l) l.Contains("     D: ")))
        End Using
    End Sub
End Class
