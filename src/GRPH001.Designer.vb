Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GRPH001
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
        Me.GRPL001 = New System.Windows.Forms.Label()
        Me.GRPL002 = New System.Windows.Forms.Label()
        Me.GRPT001 = New System.Windows.Forms.TextBox()
        Me.GRPT002 = New System.Windows.Forms.TextBox()
        Me.GRPB001 = New System.Windows.Forms.Button()
        Me.GRPB002 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'GRPL001
        '
        Me.GRPL001.AutoSize = True
        Me.GRPL001.Location = New System.Drawing.Point(12, 15)
        Me.GRPL001.Name = "GRPL001"
        Me.GRPL001.Text = "Startnummer"
        '
        'GRPL002
        '
        Me.GRPL002.AutoSize = True
        Me.GRPL002.Location = New System.Drawing.Point(12, 41)
        Me.GRPL002.Name = "GRPL002"
        Me.GRPL002.Text = "Schrittweite"
        '
        'GRPT001
        '
        Me.GRPT001.Location = New System.Drawing.Point(110, 12)
        Me.GRPT001.Name = "GRPT001"
        Me.GRPT001.Size = New System.Drawing.Size(80, 20)
        Me.GRPT001.TabIndex = 0
        Me.GRPT001.Text = "1"
        '
        'GRPT002
        '
        Me.GRPT002.Location = New System.Drawing.Point(110, 38)
        Me.GRPT002.Name = "GRPT002"
        Me.GRPT002.Size = New System.Drawing.Size(80, 20)
        Me.GRPT002.TabIndex = 1
        Me.GRPT002.Text = "1"
        '
        'GRPB001
        '
        Me.GRPB001.Location = New System.Drawing.Point(12, 70)
        Me.GRPB001.Name = "GRPB001"
        Me.GRPB001.Size = New System.Drawing.Size(85, 25)
        Me.GRPB001.TabIndex = 2
        Me.GRPB001.Text = "OK"
        '
        'GRPB002
        '
        Me.GRPB002.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.GRPB002.Location = New System.Drawing.Point(105, 70)
        Me.GRPB002.Name = "GRPB002"
        Me.GRPB002.Size = New System.Drawing.Size(85, 25)
        Me.GRPB002.TabIndex = 3
        Me.GRPB002.Text = "Abbrechen"
        '
        'GRPH001
        '
        Me.AcceptButton = Me.GRPB001
        Me.CancelButton = Me.GRPB002
        Me.ClientSize = New System.Drawing.Size(204, 107)
        Me.Controls.Add(Me.GRPL001)
        Me.Controls.Add(Me.GRPL002)
        Me.Controls.Add(Me.GRPT001)
        Me.Controls.Add(Me.GRPT002)
        Me.Controls.Add(Me.GRPB001)
        Me.Controls.Add(Me.GRPB002)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "GRPH001"
        Me.ShowInTaskbar = False
        Me.Text = "Gruppen neu positionieren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GRPL001 As Label
    Friend WithEvents GRPL002 As Label
    Friend WithEvents GRPT001 As TextBox
    Friend WithEvents GRPT002 As TextBox
    Friend WithEvents GRPB001 As Button
    Friend WithEvents GRPB002 As Button
End Class
End Namespace
