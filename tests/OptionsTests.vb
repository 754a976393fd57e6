''' <summary>
''' Checks the options through the running forms. A chosen interval must time the next speed test
''' and still be there after a restart, and the Options dialog must show and save the point limit
''' and the legend position. Each test starts frmMain with Start. Where a stored value is asserted,
''' Settings.Reload runs first, so the check sees what was saved and not what was left in memory.
''' Dialog work runs from OpenOptions's timer callback, and each callback ends by clicking btnClose
''' so that the dialog is over before the test goes on.
''' </summary>
Public Class OptionsTests
    <Fact>
    Sub IntervalIsSavedAndTimesTheNextTest()
        Using main As frmMain = Start()
            main.cboInterval.SelectedIndex = 2
            RunSpeedTest(main)
            ' Index 2 is expected to mean 15 minutes: 15 × 60000 = 900000 ms.
            Assert.Equal(900000, main.tmrSpeedTest.Interval)
        End Using
        ' After Reload, the second form can only show what the first one saved.
        Settings.Reload()
        Using main As frmMain = Start()
            Assert.Equal(2, main.cboInterval.SelectedIndex)
        End Using
    End Sub

    ''' <summary>
    ''' Each row expects minutes × 60000 ms, for example 30 → 1800000. Index -1, no selection, is
    ''' expected to fall back to 1 minute.
    ''' </summary>
    <Theory>
    <InlineData(0, 1)>
    <InlineData(1, 5)>
    <InlineData(3, 30)>
    <InlineData(4, 60)>
    <InlineData(-1, 1)>
    Sub EachIntervalGivesItsMinutes(index As Integer, minutes As Integer)
        Using main As frmMain = Start()
            main.cboInterval.SelectedIndex = index
            RunSpeedTest(main)
            Assert.Equal(minutes * 60000, main.tmrSpeedTest.Interval)
        End Using
    End Sub

    <Fact>
    Sub MaxPointsIsShownAndSavedOnClose()
        Settings.MaxPoints = 5
        Dim shown As String = Nothing
        Using main As frmMain = Start()
            OpenOptions(main, Sub(o)
                                  shown = o.txtMaxPoints.Text
                                  o.txtMaxPoints.Text = "4"
                                  o.btnClose.PerformClick()
                              End Sub)
        End Using
        Settings.Reload()
        ' The dialog must have shown the stored 5, and the reloaded 4 shows that closing saved the
        ' edit.
        Assert.Equal({"5", "4"}, {shown, CStr(Settings.MaxPoints)})
    End Sub

    ''' <summary>
    ''' Text that is not a number and a number below 3 are both expected to be stored as 3.
    ''' </summary>
    <Theory>
    <InlineData("abc")>
    <InlineData("1")>
    Sub TooFewOrNoPointsSaveThree(text As String)
        Using main As frmMain = Start()
            OpenOptions(main, Sub(o)
                                  o.txtMaxPoints.Text = text
                                  o.btnClose.PerformClick()
                              End Sub)
        End Using
        Settings.Reload()
        Assert.Equal(3, Settings.MaxPoints)
    End Sub

    <Fact>
    Sub LegendPositionMovesTheLegendAndIsShownAgain()
        Settings.LegendPosition = 1
        Dim shown As New List(Of Integer)
        Using main As frmMain = Start()
            OpenOptions(main, Sub(o)
                                  shown.Add(o.cboLegendPosition.SelectedIndex)
                                  o.cboLegendPosition.SelectedIndex = 2
                                  o.btnClose.PerformClick()
                              End Sub)
            ' Index 2 must give Docking.Left, which is the enum's fourth value, so the list order
            ' differs from the enum order.
            Assert.Equal(Docking.Left, main.Chart1.Legends(0).Docking)
            ' Reloading before the dialog reopens makes it show the stored position.
            Settings.Reload()
            OpenOptions(main, Sub(o)
                                  shown.Add(o.cboLegendPosition.SelectedIndex)
                                  o.btnClose.PerformClick()
                              End Sub)
        End Using
        Assert.Equal({1, 2}, shown)
    End Sub

    <Fact>
    Sub CopyPutsEveryResultOnTheClipboardForOtherPrograms()
        Using main As frmMain = Start()
            RunSpeedTest(main)
            RunSpeedTest(main, "")
            OpenOptions(main, Sub(o)
                                  o.btnCopyToClipboard.PerformClick()
                                  o.btnClose.PerformClick()
                              End Sub)
            Dim xclip As Process = Process.Start(New ProcessStartInfo("xclip", "-o -selection clipboard") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Pumping messages while xclip runs lets this process, as clipboard owner, answer its
            ' request.
            PumpUntil(Function() xclip.HasExited)
            ' The clipboard must hold each list line in display order, newest first, each followed
            ' by CRLF.
            Assert.Equal(main.lstResults.Items(0) & vbCrLf & main.lstResults.Items(1) & vbCrLf, xclip.StandardOutput.ReadToEnd())
        End Using
    End Sub
End Class
