Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SALH001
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SALG001 = New System.Windows.Forms.GroupBox()
        Me.SALO001 = New System.Windows.Forms.CheckBox()
        Me.SALO003 = New System.Windows.Forms.CheckBox()
        Me.SALO002 = New System.Windows.Forms.CheckBox()
        Me.SALB002 = New System.Windows.Forms.Button()
        Me.SALB001 = New System.Windows.Forms.Button()
        Me.SALG002 = New System.Windows.Forms.GroupBox()
        Me.SALO006 = New System.Windows.Forms.CheckBox()
        Me.SALO005 = New System.Windows.Forms.CheckBox()
        Me.SALO004 = New System.Windows.Forms.CheckBox()
        Me.SALL001 = New System.Windows.Forms.Label()
        Me.LabelHelperSize = New System.Windows.Forms.Label()
        Me.SALG001.SuspendLayout()
        Me.SALG002.SuspendLayout()
        Me.SuspendLayout()
        '
        'SALG001
        '
        Me.SALG001.Controls.Add(Me.SALO001)
        Me.SALG001.Controls.Add(Me.SALO003)
        Me.SALG001.Controls.Add(Me.SALO002)
        Me.SALG001.Location = New System.Drawing.Point(15, 52)
        Me.SALG001.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALG001.Name = "SALG001"
        Me.SALG001.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALG001.Size = New System.Drawing.Size(228, 159)
        Me.SALG001.TabIndex = 10
        Me.SALG001.TabStop = False
        Me.SALG001.Text = "ProSteel"
        '
        'SALO001
        '
        Me.SALO001.AutoSize = True
        Me.SALO001.Checked = True
        Me.SALO001.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SALO001.Location = New System.Drawing.Point(27, 45)
        Me.SALO001.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALO001.Name = "SALO001"
        Me.SALO001.Size = New System.Drawing.Size(122, 24)
        Me.SALO001.TabIndex = 1
        Me.SALO001.Text = "Areaclasses"
        Me.SALO001.UseVisualStyleBackColor = False
        '
        'SALO003
        '
        Me.SALO003.AutoSize = True
        Me.SALO003.Checked = True
        Me.SALO003.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SALO003.Location = New System.Drawing.Point(27, 115)
        Me.SALO003.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALO003.Name = "SALO003"
        Me.SALO003.Size = New System.Drawing.Size(108, 24)
        Me.SALO003.TabIndex = 1
        Me.SALO003.Text = "PS Regen"
        Me.SALO003.UseVisualStyleBackColor = True
        '
        'SALO002
        '
        Me.SALO002.AutoSize = True
        Me.SALO002.Checked = True
        Me.SALO002.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SALO002.Location = New System.Drawing.Point(27, 80)
        Me.SALO002.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALO002.Name = "SALO002"
        Me.SALO002.Size = New System.Drawing.Size(139, 24)
        Me.SALO002.TabIndex = 1
        Me.SALO002.Text = "Displayclasses"
        Me.SALO002.UseVisualStyleBackColor = True
        '
        'SALB002
        '
        Me.SALB002.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SALB002.Location = New System.Drawing.Point(264, 234)
        Me.SALB002.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALB002.Name = "SALB002"
        Me.SALB002.Size = New System.Drawing.Size(213, 55)
        Me.SALB002.TabIndex = 8
        Me.SALB002.Text = "Cancel"
        Me.SALB002.UseVisualStyleBackColor = True
        '
        'SALB001
        '
        Me.SALB001.Location = New System.Drawing.Point(15, 234)
        Me.SALB001.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALB001.Name = "SALB001"
        Me.SALB001.Size = New System.Drawing.Size(228, 55)
        Me.SALB001.TabIndex = 9
        Me.SALB001.Text = "OK"
        Me.SALB001.UseVisualStyleBackColor = True
        '
        'SALG002
        '
        Me.SALG002.Controls.Add(Me.SALO006)
        Me.SALG002.Controls.Add(Me.SALO005)
        Me.SALG002.Controls.Add(Me.SALO004)
        Me.SALG002.Location = New System.Drawing.Point(264, 52)
        Me.SALG002.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALG002.Name = "SALG002"
        Me.SALG002.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALG002.Size = New System.Drawing.Size(213, 159)
        Me.SALG002.TabIndex = 6
        Me.SALG002.TabStop = False
        Me.SALG002.Text = "Layer"
        '
        'SALO006
        '
        Me.SALO006.AutoSize = True
        Me.SALO006.Checked = True
        Me.SALO006.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SALO006.Location = New System.Drawing.Point(24, 115)
        Me.SALO006.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALO006.Name = "SALO006"
        Me.SALO006.Size = New System.Drawing.Size(84, 24)
        Me.SALO006.TabIndex = 0
        Me.SALO006.Text = "Unlock"
        Me.SALO006.UseVisualStyleBackColor = True
        '
        'SALO005
        '
        Me.SALO005.AutoSize = True
        Me.SALO005.Checked = True
        Me.SALO005.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SALO005.Location = New System.Drawing.Point(24, 80)
        Me.SALO005.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALO005.Name = "SALO005"
        Me.SALO005.Size = New System.Drawing.Size(101, 24)
        Me.SALO005.TabIndex = 0
        Me.SALO005.Text = "Unfreeze"
        Me.SALO005.UseVisualStyleBackColor = True
        '
        'SALO004
        '
        Me.SALO004.AutoSize = True
        Me.SALO004.Checked = True
        Me.SALO004.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SALO004.Location = New System.Drawing.Point(24, 45)
        Me.SALO004.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SALO004.Name = "SALO004"
        Me.SALO004.Size = New System.Drawing.Size(104, 24)
        Me.SALO004.TabIndex = 0
        Me.SALO004.Text = "Switch on"
        Me.SALO004.UseVisualStyleBackColor = True
        '
        'SALL001
        '
        Me.SALL001.AutoSize = True
        Me.SALL001.Location = New System.Drawing.Point(18, 14)
        Me.SALL001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SALL001.Name = "SALL001"
        Me.SALL001.Size = New System.Drawing.Size(91, 20)
        Me.SALL001.TabIndex = 5
        Me.SALL001.Text = "Visibility for:"
        '
        'LabelHelperSize
        '
        Me.LabelHelperSize.AutoSize = True
        Me.LabelHelperSize.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.LabelHelperSize.Location = New System.Drawing.Point(484, 289)
        Me.LabelHelperSize.Name = "LabelHelperSize"
        Me.LabelHelperSize.Size = New System.Drawing.Size(13, 20)
        Me.LabelHelperSize.TabIndex = 11
        Me.LabelHelperSize.Text = "."
        '
        'SALH001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(471, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelHelperSize)
        Me.Controls.Add(Me.SALG001)
        Me.Controls.Add(Me.SALB002)
        Me.Controls.Add(Me.SALB001)
        Me.Controls.Add(Me.SALG002)
        Me.Controls.Add(Me.SALL001)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SALH001"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "SAL"
        Me.SALG001.ResumeLayout(False)
        Me.SALG001.PerformLayout()
        Me.SALG002.ResumeLayout(False)
        Me.SALG002.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents SALO001 As CheckBox
    Private WithEvents SALO003 As CheckBox
    Private WithEvents SALO002 As CheckBox
    Private WithEvents SALB002 As Button
    Private WithEvents SALB001 As Button
    Private WithEvents SALO006 As CheckBox
    Private WithEvents SALO005 As CheckBox
    Private WithEvents SALO004 As CheckBox
    Private WithEvents SALL001 As Label
    Friend WithEvents SALG001 As GroupBox
    Friend WithEvents SALG002 As GroupBox
    Friend WithEvents LabelHelperSize As Label
End Class
End Namespace
