<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMaxPoints = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboLegendPosition = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCopyToClipboard = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(333, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Maximum Number of Chart Points"
        '
        'txtMaxPoints
        '
        Me.txtMaxPoints.Location = New System.Drawing.Point(358, 19)
        Me.txtMaxPoints.Name = "txtMaxPoints"
        Me.txtMaxPoints.Size = New System.Drawing.Size(100, 31)
        Me.txtMaxPoints.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(358, 289)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(137, 51)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboLegendPosition
        '
        Me.cboLegendPosition.FormattingEnabled = True
        Me.cboLegendPosition.Items.AddRange(New Object() {"Top", "Bottom", "Left", "Right"})
        Me.cboLegendPosition.Location = New System.Drawing.Point(358, 75)
        Me.cboLegendPosition.Name = "cboLegendPosition"
        Me.cboLegendPosition.Size = New System.Drawing.Size(128, 33)
        Me.cboLegendPosition.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(183, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Legend Position"
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Location = New System.Drawing.Point(23, 143)
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(347, 51)
        Me.btnCopyToClipboard.TabIndex = 5
        Me.btnCopyToClipboard.Text = "Copy Results to Clipboard"
        Me.btnCopyToClipboard.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(520, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCopyToClipboard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboLegendPosition)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtMaxPoints)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chart Options"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtMaxPoints As TextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents cboLegendPosition As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCopyToClipboard As Button
End Class
