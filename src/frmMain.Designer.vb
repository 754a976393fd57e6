<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrStartup = New System.Windows.Forms.Timer(Me.components)
        Me.txtJson = New System.Windows.Forms.TextBox()
        Me.lblRunningSpeedTest = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrSpeedTest = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDownload = New System.Windows.Forms.TextBox()
        Me.txtUpload = New System.Windows.Forms.TextBox()
        Me.lstResults = New System.Windows.Forms.ListBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.cboInterval = New System.Windows.Forms.ComboBox()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.txtLatency = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrStartup
        '
        '
        'txtJson
        '
        Me.txtJson.Location = New System.Drawing.Point(12, 120)
        Me.txtJson.Multiline = True
        Me.txtJson.Name = "txtJson"
        Me.txtJson.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtJson.Size = New System.Drawing.Size(517, 150)
        Me.txtJson.TabIndex = 0
        '
        'lblRunningSpeedTest
        '
        Me.lblRunningSpeedTest.AutoSize = True
        Me.lblRunningSpeedTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRunningSpeedTest.ForeColor = System.Drawing.Color.Red
        Me.lblRunningSpeedTest.Location = New System.Drawing.Point(10, 26)
        Me.lblRunningSpeedTest.Name = "lblRunningSpeedTest"
        Me.lblRunningSpeedTest.Size = New System.Drawing.Size(325, 37)
        Me.lblRunningSpeedTest.TabIndex = 1
        Me.lblRunningSpeedTest.Text = "Running Speed Test"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Speed Test JSON"
        '
        'tmrSpeedTest
        '
        Me.tmrSpeedTest.Interval = 1000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(127, 282)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 25)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Upload"
        '
        'txtDownload
        '
        Me.txtDownload.Location = New System.Drawing.Point(17, 310)
        Me.txtDownload.Name = "txtDownload"
        Me.txtDownload.Size = New System.Drawing.Size(100, 31)
        Me.txtDownload.TabIndex = 5
        '
        'txtUpload
        '
        Me.txtUpload.Location = New System.Drawing.Point(128, 310)
        Me.txtUpload.Name = "txtUpload"
        Me.txtUpload.Size = New System.Drawing.Size(100, 31)
        Me.txtUpload.TabIndex = 6
        '
        'lstResults
        '
        Me.lstResults.FormattingEnabled = True
        Me.lstResults.ItemHeight = 25
        Me.lstResults.Location = New System.Drawing.Point(19, 357)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.Size = New System.Drawing.Size(512, 704)
        Me.lstResults.TabIndex = 7
        '
        'Chart1
        '
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IsMarginVisible = False
        ChartArea1.AxisX.IsStartedFromZero = False
        ChartArea1.AxisX.LabelStyle.Format = "MM/dd hh:mmt"
        ChartArea1.AxisX.LabelStyle.Interval = 0R
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.Title = "Time"
        ChartArea1.AxisX2.IsMarginVisible = False
        ChartArea1.AxisX2.IsStartedFromZero = False
        ChartArea1.AxisX2.LabelStyle.Format = "hh:mm"
        ChartArea1.AxisX2.LabelStyle.Interval = 0R
        ChartArea1.AxisX2.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.MinorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.MinorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.Title = "Speed (Mbps)"
        ChartArea1.AxisY2.LabelStyle.Format = "0.00"
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.Title = "Latency (ms)"
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Legend1.BorderWidth = 0
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(535, 26)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Red
        Series1.LabelFormat = "HH:mm"
        Series1.Legend = "Legend1"
        Series1.MarkerBorderColor = System.Drawing.Color.Red
        Series1.MarkerColor = System.Drawing.Color.Red
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series1.Name = "Download"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Blue
        Series2.LabelFormat = "HH:mm"
        Series2.Legend = "Legend1"
        Series2.MarkerBorderColor = System.Drawing.Color.Blue
        Series2.MarkerColor = System.Drawing.Color.Blue
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series2.Name = "Upload"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series3.BorderColor = System.Drawing.Color.Green
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Green
        Series3.Legend = "Legend1"
        Series3.MarkerBorderColor = System.Drawing.Color.Green
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series3.Name = "Latency"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series3.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Size = New System.Drawing.Size(1441, 1035)
        Me.Chart1.TabIndex = 8
        Me.Chart1.Text = "Chart1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 282)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Download"
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.Location = New System.Drawing.Point(373, 282)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(82, 25)
        Me.lblInterval.TabIndex = 9
        Me.lblInterval.Text = "Interval"
        '
        'cboInterval
        '
        Me.cboInterval.FormattingEnabled = True
        Me.cboInterval.Items.AddRange(New Object() {"1 Minute", "5 Minutes", "15 Minutes", "30 Minutes", "1 Hour"})
        Me.cboInterval.Location = New System.Drawing.Point(370, 310)
        Me.cboInterval.Name = "cboInterval"
        Me.cboInterval.Size = New System.Drawing.Size(150, 33)
        Me.cboInterval.TabIndex = 10
        '
        'btnOptions
        '
        Me.btnOptions.Location = New System.Drawing.Point(370, 61)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(113, 44)
        Me.btnOptions.TabIndex = 11
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'txtLatency
        '
        Me.txtLatency.Location = New System.Drawing.Point(240, 310)
        Me.txtLatency.Name = "txtLatency"
        Me.txtLatency.Size = New System.Drawing.Size(100, 31)
        Me.txtLatency.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(240, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 25)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Latency"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1970, 1073)
        Me.Controls.Add(Me.txtLatency)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.cboInterval)
        Me.Controls.Add(Me.lblInterval)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.lstResults)
        Me.Controls.Add(Me.txtUpload)
        Me.Controls.Add(Me.txtDownload)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblRunningSpeedTest)
        Me.Controls.Add(Me.txtJson)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Internet Speed Monitor"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tmrStartup As Timer
    Friend WithEvents txtJson As TextBox
    Friend WithEvents lblRunningSpeedTest As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents tmrSpeedTest As Timer
    Friend WithEvents Label3 As Label
    Friend WithEvents txtDownload As TextBox
    Friend WithEvents txtUpload As TextBox
    Friend WithEvents lstResults As ListBox
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents Label2 As Label
    Friend WithEvents lblInterval As Label
    Friend WithEvents cboInterval As ComboBox
    Friend WithEvents btnOptions As Button
    Friend WithEvents txtLatency As TextBox
    Friend WithEvents Label5 As Label
End Class
