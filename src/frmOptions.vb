''' <summary>
''' Lets the user edit the stored point limit and legend position, saving each to application
''' settings. A legend change is saved and applied to the main form at once, while the point limit
''' is saved only on close. The form can also copy every line of the main form's results list to the
''' clipboard.
''' </summary>
Public Class frmOptions
    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtMaxPoints.Text = CStr(My.Settings.MaxPoints)
        ' Setting the index here raises SelectedIndexChanged when it differs, which saves the
        ' setting and reapplies the legend on the main form.
        cboLegendPosition.SelectedIndex = My.Settings.LegendPosition
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Dim iPoints As Integer

        Try
            iPoints = CInt(txtMaxPoints.Text)
        Catch ex As Exception
            iPoints = 0
        End Try

        ' Text that fails to convert becomes 0 and is then raised to the minimum, so "abc" is
        ' stored as 3.
        If iPoints < 3 Then
            iPoints = 3
        End If

        txtMaxPoints.Text = iPoints.ToString

        My.Settings.MaxPoints = iPoints

        My.Settings.Save()

        Me.Close()
    End Sub

    Private Sub cboLegendPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLegendPosition.SelectedIndexChanged
        My.Settings.LegendPosition = cboLegendPosition.SelectedIndex
        My.Settings.Save()

        MainForm.SetLegendPosition()
    End Sub

    Private Sub btnCopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click
        Dim strResults As String = ""

        btnCopyToClipboard.Hide()
        btnClose.Hide()
        Me.Refresh()

        Clipboard.Clear()

        For Each itm As String In MainForm.lstResults.Items
            strResults = strResults & itm & vbNewLine
        Next

        Try
            Clipboard.SetDataObject(strResults, True, 3, 250)

        Catch ex As Exception
            MsgBox("Write to Clipboard Faild" & vbNewLine & vbNewLine & "EX: " & ex.Message, MsgBoxStyle.OkOnly, "Copy Results to Clipboard")
        End Try

        btnCopyToClipboard.Show()
        btnClose.Show()
        Me.Refresh()
    End Sub
End Class
