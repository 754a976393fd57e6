' Holds a shared reference to the main form for other forms.
Imports System.Windows.Forms.DataVisualization.Charting

Friend Module AppState
    Public MainForm As frmMain

End Module
