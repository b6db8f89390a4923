Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SARH001
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SARL001 = New System.Windows.Forms.Label()
        Me.SARL002 = New System.Windows.Forms.Label()
        Me.SARL003 = New System.Windows.Forms.Label()
        Me.SARC001 = New System.Windows.Forms.ComboBox()
        Me.SART001 = New System.Windows.Forms.TextBox()
        Me.SART002 = New System.Windows.Forms.TextBox()
        Me.SARB001 = New System.Windows.Forms.Button()
        Me.SARB002 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'SARL001
        '
        Me.SARL001.AutoSize = True
        Me.SARL001.Location = New System.Drawing.Point(12, 15)
        Me.SARL001.Name = "SARL001"
        Me.SARL001.Text = "Eigenschaft"
        '
        'SARL002
        '
        Me.SARL002.AutoSize = True
        Me.SARL002.Location = New System.Drawing.Point(12, 42)
        Me.SARL002.Name = "SARL002"
        Me.SARL002.Text = "Suchen nach"
        '
        'SARL003
        '
        Me.SARL003.AutoSize = True
        Me.SARL003.Location = New System.Drawing.Point(12, 68)
        Me.SARL003.Name = "SARL003"
        Me.SARL003.Text = "Ersetzen durch"
        '
        'SARC001
        '
        Me.SARC001.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SARC001.Items.AddRange(New Object() {"Name", "Posnum", "Sendnum", "Note1", "Note2", "Article"})
        Me.SARC001.Location = New System.Drawing.Point(110, 12)
        Me.SARC001.Name = "SARC001"
        Me.SARC001.Size = New System.Drawing.Size(150, 21)
        Me.SARC001.TabIndex = 0
        '
        'SART001
        '
        Me.SART001.Location = New System.Drawing.Point(110, 39)
        Me.SART001.Name = "SART001"
        Me.SART001.Size = New System.Drawing.Size(150, 20)
        Me.SART001.TabIndex = 1
        '
        'SART002
        '
        Me.SART002.Location = New System.Drawing.Point(110, 65)
        Me.SART002.Name = "SART002"
        Me.SART002.Size = New System.Drawing.Size(150, 20)
        Me.SART002.TabIndex = 2
        '
        'SARB001
        '
        Me.SARB001.Location = New System.Drawing.Point(12, 96)
        Me.SARB001.Name = "SARB001"
        Me.SARB001.Size = New System.Drawing.Size(120, 25)
        Me.SARB001.TabIndex = 3
        Me.SARB001.Text = "OK"
        '
        'SARB002
        '
        Me.SARB002.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SARB002.Location = New System.Drawing.Point(140, 96)
        Me.SARB002.Name = "SARB002"
        Me.SARB002.Size = New System.Drawing.Size(120, 25)
        Me.SARB002.TabIndex = 4
        Me.SARB002.Text = "Abbrechen"
        '
        'SARH001
        '
        Me.AcceptButton = Me.SARB001
        Me.CancelButton = Me.SARB002
        Me.ClientSize = New System.Drawing.Size(274, 133)
        Me.Controls.Add(Me.SARL001)
        Me.Controls.Add(Me.SARL002)
        Me.Controls.Add(Me.SARL003)
        Me.Controls.Add(Me.SARC001)
        Me.Controls.Add(Me.SART001)
        Me.Controls.Add(Me.SART002)
        Me.Controls.Add(Me.SARB001)
        Me.Controls.Add(Me.SARB002)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SARH001"
        Me.ShowInTaskbar = False
        Me.Text = "Suchen und Ersetzen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SARL001 As Label
    Friend WithEvents SARL002 As Label
    Friend WithEvents SARL003 As Label
    Friend WithEvents SARC001 As ComboBox
    Friend WithEvents SART001 As TextBox
    Friend WithEvents SART002 As TextBox
    Friend WithEvents SARB001 As Button
    Friend WithEvents SARB002 As Button
End Class
End Namespace
