' Runs an external speed-test program on a repeating timer, reads download, upload and latency
' from its JSON output, and shows them in text boxes, a newest-first history list and a
' three-series chart. Startup work runs from a one-shot timer that fires after Load. That work
' refuses a second instance, migrates settings and arms the test timer. Each test tick stops the
' timer and runs the blocking test. It then trims the list and chart to their caps, appends the
' new values and restarts the timer with the interval chosen in the combo box, which is saved in
' settings.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Imports Newtonsoft.Json.Linq
Imports System.IO
Public Class frmMain
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The real setup happens in tmrStartup_Tick, after Load has returned.
        tmrStartup.Start()
    End Sub
    Private Sub tmrStartup_Tick(sender As Object, e As EventArgs) Handles tmrStartup.Tick
        ' Stopped first so the startup work runs only once.
        tmrStartup.Stop()
        AppState.MainForm = Me
        Me.Text = Me.Text & " V" & Version()
        ' Setting the index raises SelectedIndexChanged, which writes the same value back to
        ' settings and saves it.
        cboInterval.SelectedIndex = My.Settings.Interval
        ' The first test fires 100 ms after startup; each later tick replaces this interval with
        ' the chosen number of minutes.
        tmrSpeedTest.Interval = 100
        lblRunningSpeedTest.Hide()
        Dim FileName As String = System.Diagnostics.Process.GetCurrentProcess().MainModule.ModuleName
        Dim ProcName As String = Path.GetFileNameWithoutExtension(FileName)

        ' The count includes this process, so more than one means another copy with the same
        ' executable name is running.
        If (System.Diagnostics.Process.GetProcessesByName(ProcName).Length > 1) Then
            MsgBox("InternetSpeedMonitor already running." & vbCrLf & vbCrLf &
                   "This execution will terminate.", , Me.Text)
            Application.Exit()
            ' Application.Exit returns to this handler, so without this Return the settings
            ' upgrade and the test timer would still run.
            Return
        End If
        ' While the flag is set, Upgrade copies settings from the prior version's store; clearing
        ' and saving the flag keeps this to one run per new version.
        If My.Settings.UpgradeSettings Then
            My.Settings.Upgrade()
            My.Settings.UpgradeSettings = False
            My.Settings.Save()
            MsgBox("New Version of InternetSpeedMonitor Detected" & vbCrLf & vbCrLf &
                   "Program Settings copied from prior version", , Me.Text)
        End If
        tmrSpeedTest.Start()
    End Sub
    ''' <summary>
    ''' Blocks the UI thread until the program exits and returns its full standard output, or ""
    ''' when it can't start or prints nothing; the caller treats "" as no connection.
    ''' </summary>
    Private Function RunSpeedTest() As String
        Dim proc1 As New Process
        Dim psi = New ProcessStartInfo("speedtest.exe", "--format=json")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        proc1.StartInfo = psi
        proc1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        proc1.StartInfo.CreateNoWindow = True
        Try
            proc1.Start()
        Catch ex As System.ComponentModel.Win32Exception
            ' A missing or unstartable speedtest.exe counts as a failed test.
            Return ""
        End Try
        Dim myOutput As String
        Using reader As System.IO.StreamReader = proc1.StandardOutput
            ' The output is read to the end before WaitForExit so the child never stalls on a full
            ' output pipe while this side waits.
            myOutput = reader.ReadToEnd()
        End Using
        proc1.WaitForExit()
        proc1.Dispose()
        If myOutput Is Nothing Or myOutput.Length < 1 Then : Return "" : Else : Return myOutput
        End If
    End Function
    Private Sub tmrSpeedTest_Tick(sender As Object, e As EventArgs) Handles tmrSpeedTest.Tick
        ' Stopping here means the interval is counted from the end of each test, since the timer
        ' is restarted only after the results are recorded.
        tmrSpeedTest.Stop()
        lblRunningSpeedTest.Show()
        txtJson.Text = ""
        txtDownload.Text = ""
        txtUpload.Text = ""
        txtLatency.Text = ""
        btnOptions.Hide()
        cboInterval.Hide()
        lblInterval.Hide()
        SetLegendPosition()
        ' Repaints now, because the form can't repaint during the blocking RunSpeedTest call.
        Refresh()
        Dim json As String = RunSpeedTest()
        Dim download As Double
        Dim upload As Double
        Dim latency As Double
        Dim results As String
        ' A failed run is still recorded, as zeros in the list and chart.
        If json.Length < 1 Then
            txtJson.Text = "COULD NOT CONNECT TO NETWORK"
            results = "Could Not Connect to Network"
            download = 0
            upload = 0
            latency = 0
        Else
            ' Output that is not one JSON object leaves the values at 0.
            Try
                download = GetDownload(json)
                upload = GetUpload(json)
                latency = GetLatency(json)
            Catch ex As Newtonsoft.Json.JsonReaderException
            End Try
            results = Format(Now, "MM/dd HH:mm") & "     D: " & Format(download, "0.00") & "    U: " & Format(upload, "0.00") & "    L: " & Format(latency, "0.00")
            txtJson.Text = json
        End If
        ' Implicit Double-to-String conversion shows full precision here, while the list entry is
        ' rounded to two decimals.
        txtDownload.Text = download
        txtUpload.Text = upload
        txtLatency.Text = latency
        lblRunningSpeedTest.Hide()
        btnOptions.Show()
        cboInterval.Show()
        lblInterval.Show()
        ' Drops the oldest entries from the bottom until fewer than 1000 remain, so the insert at
        ' the top leaves at most 1000.
        Do
            If lstResults.Items.Count < 1000 Then : Exit Do : Else : lstResults.Items.RemoveAt(lstResults.Items.Count - 1)
            End If
        Loop
        lstResults.Items.Insert(0, results)
        Do
            ' Removes the oldest point from all three series until they are below MaxPoints; the
            ' series are added to together, so their counts stay equal.
            If Chart1.Series(0).Points.Count < My.Settings.MaxPoints Then
                Exit Do
            End If
            Chart1.Series(0).Points.RemoveAt(0)
            Chart1.ResetAutoValues()
            Chart1.Series(1).Points.RemoveAt(0)
            Chart1.ResetAutoValues()
            Chart1.Series(2).Points.RemoveAt(0)
            Chart1.ResetAutoValues()
        Loop
        Dim dtm As DateTime = Now
        ' All three series share one X value, the current time as an OLE Automation date.
        Chart1.Series(0).Points.AddXY(dtm.ToOADate, download)
        Chart1.Series(1).Points.AddXY(dtm.ToOADate, upload)
        Chart1.Series(2).Points.AddXY(dtm.ToOADate, latency)
        Chart1.ResetAutoValues()
        ' The combo's minutes are turned into milliseconds: index 2 gives 15 × 60000 = 900000 ms.
        tmrSpeedTest.Interval = (60000 * GetInterval())
        tmrSpeedTest.Start()
    End Sub
    ''' <summary>
    ''' Maps LegendPosition 0 to 3 to Top, Bottom, Left and Right; any other value docks the legend
    ''' at Top. It is called at every test tick, so a new setting applies at the next test.
    ''' </summary>
    Friend Sub SetLegendPosition()
        Select Case My.Settings.LegendPosition
            Case 0
                Chart1.Legends(0).Docking = Docking.Top
            Case 1
                Chart1.Legends(0).Docking = Docking.Bottom
            Case 2
                Chart1.Legends(0).Docking = Docking.Left
            Case 3
                Chart1.Legends(0).Docking = Docking.Right
            Case Else
                Chart1.Legends(0).Docking = Docking.Top
        End Select
    End Sub
    ''' <summary>
    ''' Maps the combo index to minutes; any other index, including -1 for no selection, gives 1
    ''' minute.
    ''' </summary>
    Private Function GetInterval() As Integer
        Select Case cboInterval.SelectedIndex
            Case 0 : Return 1
            Case 1 : Return 5
            Case 2 : Return 15
            Case 3 : Return 30
            Case 4 : Return 60
            Case Else : Return 1
        End Select
    End Function
    ''' <summary>
    ''' Reads ping.latency by turning the nested ping value back into text and parsing it again; a
    ''' missing key gives 0, and invalid JSON throws JsonReaderException, which the caller catches.
    ''' </summary>
    Private Function GetLatency(json) As Double
        If JObject.Parse(json) Is Nothing Then : Return 0 : Else
            Dim ParsedOuter As JObject = JObject.Parse(json)
            If ParsedOuter.Item("ping") Is Nothing Then : Return 0 : Else
                Dim ping = ParsedOuter.Item("ping").ToString
                If JObject.Parse(ping) Is Nothing Then : Return 0 : Else
                    Dim ParsedPing As JObject = JObject.Parse(ping)
                    If ParsedPing.Item("latency") Is Nothing Then : Return 0 : Else
                        Dim latency As String = ParsedPing.Item("latency").ToString
                        Dim num As Double = CDbl(latency)
                        Return num
                    End If
                End If
            End If
        End If
    End Function
    Private Function GetDownload(json) As Double
        If JObject.Parse(json) Is Nothing Then : Return 0 : Else
            Dim ParsedOuter As JObject = JObject.Parse(json)
            If ParsedOuter.Item("download") Is Nothing Then : Return 0 : Else
                Dim download = ParsedOuter.Item("download").ToString
                If JObject.Parse(download) Is Nothing Then : Return 0 : Else
                    Dim ParsedDownload As JObject = JObject.Parse(download)
                    If ParsedDownload.Item("bandwidth") Is Nothing Then : Return 0 : Else
                        Dim bandwidth As String = ParsedDownload.Item("bandwidth").ToString
                        ' Treats bandwidth as bytes per second and converts it to megabits per
                        ' second: 12500000 / 125000 = 100.
                        Dim num As Double = CDbl(bandwidth) / 125000
                        Return num
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Follows the same path as GetDownload but under the upload key, with the same conversion and
    ''' the same fallbacks to 0.
    ''' </summary>
    Private Function GetUpload(json) As Double
        If JObject.Parse(json) Is Nothing Then : Return 0 : Else
            Dim ParsedOuter As JObject = JObject.Parse(json)
            If ParsedOuter.Item("upload") Is Nothing Then : Return 0 : Else
                Dim upload = ParsedOuter.Item("upload").ToString()
                If JObject.Parse(upload) Is Nothing Then : Return 0 : Else
                    Dim ParsedUpload As JObject = JObject.Parse(upload)
                    If ParsedUpload.Item("bandwidth") Is Nothing Then : Return 0 : Else
                        Dim bandwidth As String = ParsedUpload.Item("bandwidth").ToString

                        Dim num As Double = (CDbl(bandwidth) / 125000)
                        Return num
                    End If
                End If
            End If
        End If
    End Function
    Private Sub btnOptions_Click(sender As Object, e As EventArgs) Handles btnOptions.Click
        Dim frmOptions As New frmOptions
        ' Opens modally; the legend position is reapplied only at the next test tick.
        frmOptions.ShowDialog()
    End Sub
    Private Sub cboInterval_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboInterval.SelectedIndexChanged
        ' Saved at once; a new interval takes effect when the timer is restarted at the end of the
        ' next test.
        My.Settings.Interval = cboInterval.SelectedIndex
        My.Settings.Save()
    End Sub
    Function Version() As String ' returns "Major.Minor" i.e. 1.1
        ' Uses the file version of the executing assembly, and drops the build and revision parts.
        Dim myFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Return myFileVersionInfo.FileMajorPart & "." & myFileVersionInfo.FileMinorPart
    End Function
End Class
