''' <summary>
''' Checks that startup puts the version in the title, selects the saved interval and registers the
''' form as AppState.MainForm.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartShowsTheVersionAndTheSavedInterval()
        Settings.Interval = 3
        Using main As frmMain = Start()
            Assert.Equal("Internet Speed Monitor V1.0", main.Text)
            Assert.Equal(3, main.cboInterval.SelectedIndex)
            Assert.Same(main, AppState.MainForm)
        End Using
    End Sub
End Class
