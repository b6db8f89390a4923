Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LAYH001
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LAYL001 = New System.Windows.Forms.Label()
        Me.LAYL002 = New System.Windows.Forms.Label()
        Me.LAYC001 = New System.Windows.Forms.ComboBox()
        Me.LAYC002 = New System.Windows.Forms.ComboBox()
        Me.LAYB001 = New System.Windows.Forms.Button()
        Me.LAYB002 = New System.Windows.Forms.Button()
        Me.LAYO001 = New System.Windows.Forms.CheckBox()
        Me.DA_Modeller = New System.Windows.Forms.RadioButton()
        Me.DA_Acis = New System.Windows.Forms.RadioButton()
        Me.LAYO002 = New System.Windows.Forms.CheckBox()
        Me.LAYO006 = New System.Windows.Forms.CheckBox()
        Me.LAYO007 = New System.Windows.Forms.CheckBox()
        Me.LAYO003 = New System.Windows.Forms.CheckBox()
        Me.LAYO004 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LAYO009 = New System.Windows.Forms.CheckBox()
        Me.LAYL004 = New System.Windows.Forms.Label()
        Me.LAYL003 = New System.Windows.Forms.Label()
        Me.LAYO008 = New System.Windows.Forms.CheckBox()
        Me.LAYO005 = New System.Windows.Forms.CheckBox()
        Me.LAYL005 = New System.Windows.Forms.Label()
        Me.LAYL006 = New System.Windows.Forms.Label()
        Me.LAYO010 = New System.Windows.Forms.CheckBox()
        Me.LAYL007 = New System.Windows.Forms.Label()
        Me.LAYL008 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LAYL001
        '
        Me.LAYL001.AutoSize = True
        Me.LAYL001.Location = New System.Drawing.Point(20, 30)
        Me.LAYL001.Name = "LAYL001"
        Me.LAYL001.Size = New System.Drawing.Size(60, 13)
        Me.LAYL001.TabIndex = 0
        Me.LAYL001.Text = "Darstellung"
        '
        'LAYL002
        '
        Me.LAYL002.AutoSize = True
        Me.LAYL002.Location = New System.Drawing.Point(20, 65)
        Me.LAYL002.Name = "LAYL002"
        Me.LAYL002.Size = New System.Drawing.Size(59, 13)
        Me.LAYL002.TabIndex = 0
        Me.LAYL002.Text = "Bohrungen"
        '
        'LAYC001
        '
        Me.LAYC001.FormattingEnabled = True
        Me.LAYC001.Location = New System.Drawing.Point(105, 23)
        Me.LAYC001.Name = "LAYC001"
        Me.LAYC001.Size = New System.Drawing.Size(184, 21)
        Me.LAYC001.TabIndex = 1
        '
        'LAYC002
        '
        Me.LAYC002.FormattingEnabled = True
        Me.LAYC002.Location = New System.Drawing.Point(105, 57)
        Me.LAYC002.Name = "LAYC002"
        Me.LAYC002.Size = New System.Drawing.Size(184, 21)
        Me.LAYC002.TabIndex = 1
        '
        'LAYB001
        '
        Me.LAYB001.Location = New System.Drawing.Point(23, 104)
        Me.LAYB001.Name = "LAYB001"
        Me.LAYB001.Size = New System.Drawing.Size(127, 29)
        Me.LAYB001.TabIndex = 2
        Me.LAYB001.Text = "Übernehmen"
        Me.LAYB001.UseVisualStyleBackColor = True
        '
        'LAYB002
        '
        Me.LAYB002.Location = New System.Drawing.Point(164, 104)
        Me.LAYB002.Name = "LAYB002"
        Me.LAYB002.Size = New System.Drawing.Size(127, 29)
        Me.LAYB002.TabIndex = 2
        Me.LAYB002.Text = "Abbrechen"
        Me.LAYB002.UseVisualStyleBackColor = True
        '
        'LAYO001
        '
        Me.LAYO001.AutoSize = True
        Me.LAYO001.Location = New System.Drawing.Point(36, 155)
        Me.LAYO001.Name = "LAYO001"
        Me.LAYO001.Size = New System.Drawing.Size(109, 17)
        Me.LAYO001.TabIndex = 3
        Me.LAYO001.Text = "Weitere Optionen"
        Me.LAYO001.UseVisualStyleBackColor = True
        '
        'DA_Modeller
        '
        Me.DA_Modeller.AutoSize = True
        Me.DA_Modeller.Checked = True
        Me.DA_Modeller.Location = New System.Drawing.Point(24, 25)
        Me.DA_Modeller.Name = "DA_Modeller"
        Me.DA_Modeller.Size = New System.Drawing.Size(65, 17)
        Me.DA_Modeller.TabIndex = 4
        Me.DA_Modeller.TabStop = True
        Me.DA_Modeller.Text = "Modeller"
        Me.DA_Modeller.UseVisualStyleBackColor = True
        '
        'DA_Acis
        '
        Me.DA_Acis.AutoSize = True
        Me.DA_Acis.Location = New System.Drawing.Point(24, 48)
        Me.DA_Acis.Name = "DA_Acis"
        Me.DA_Acis.Size = New System.Drawing.Size(45, 17)
        Me.DA_Acis.TabIndex = 5
        Me.DA_Acis.Text = "Acis"
        Me.DA_Acis.UseVisualStyleBackColor = True
        '
        'LAYO002
        '
        Me.LAYO002.AutoSize = True
        Me.LAYO002.Location = New System.Drawing.Point(152, 23)
        Me.LAYO002.Name = "LAYO002"
        Me.LAYO002.Size = New System.Drawing.Size(73, 17)
        Me.LAYO002.TabIndex = 6
        Me.LAYO002.Text = "Centerline"
        Me.LAYO002.UseVisualStyleBackColor = True
        '
        'LAYO006
        '
        Me.LAYO006.AutoSize = True
        Me.LAYO006.Location = New System.Drawing.Point(24, 127)
        Me.LAYO006.Name = "LAYO006"
        Me.LAYO006.Size = New System.Drawing.Size(72, 17)
        Me.LAYO006.TabIndex = 7
        Me.LAYO006.Text = "COG Line"
        Me.LAYO006.UseVisualStyleBackColor = True
        '
        'LAYO007
        '
        Me.LAYO007.AutoSize = True
        Me.LAYO007.Location = New System.Drawing.Point(24, 151)
        Me.LAYO007.Name = "LAYO007"
        Me.LAYO007.Size = New System.Drawing.Size(78, 17)
        Me.LAYO007.TabIndex = 8
        Me.LAYO007.Text = "Pitch Lines"
        Me.LAYO007.UseVisualStyleBackColor = True
        '
        'LAYO003
        '
        Me.LAYO003.AutoSize = True
        Me.LAYO003.Location = New System.Drawing.Point(152, 45)
        Me.LAYO003.Name = "LAYO003"
        Me.LAYO003.Size = New System.Drawing.Size(74, 17)
        Me.LAYO003.TabIndex = 9
        Me.LAYO003.Text = "Part Label"
        Me.LAYO003.UseVisualStyleBackColor = True
        '
        'LAYO004
        '
        Me.LAYO004.AutoSize = True
        Me.LAYO004.Location = New System.Drawing.Point(152, 71)
        Me.LAYO004.Name = "LAYO004"
        Me.LAYO004.Size = New System.Drawing.Size(73, 17)
        Me.LAYO004.TabIndex = 10
        Me.LAYO004.Text = "ECS Axes"
        Me.LAYO004.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LAYO010)
        Me.GroupBox1.Controls.Add(Me.LAYO009)
        Me.GroupBox1.Controls.Add(Me.LAYL004)
        Me.GroupBox1.Controls.Add(Me.LAYL003)
        Me.GroupBox1.Controls.Add(Me.LAYO008)
        Me.GroupBox1.Controls.Add(Me.DA_Acis)
        Me.GroupBox1.Controls.Add(Me.LAYO005)
        Me.GroupBox1.Controls.Add(Me.LAYO004)
        Me.GroupBox1.Controls.Add(Me.LAYO003)
        Me.GroupBox1.Controls.Add(Me.DA_Modeller)
        Me.GroupBox1.Controls.Add(Me.LAYO007)
        Me.GroupBox1.Controls.Add(Me.LAYO002)
        Me.GroupBox1.Controls.Add(Me.LAYO006)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 179)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 205)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'LAYO009
        '
        Me.LAYO009.AutoSize = True
        Me.LAYO009.Location = New System.Drawing.Point(152, 151)
        Me.LAYO009.Name = "LAYO009"
        Me.LAYO009.Size = New System.Drawing.Size(85, 17)
        Me.LAYO009.TabIndex = 14
        Me.LAYO009.Text = "Change Grid"
        Me.LAYO009.UseVisualStyleBackColor = True
        '
        'LAYL004
        '
        Me.LAYL004.AutoSize = True
        Me.LAYL004.Location = New System.Drawing.Point(149, 127)
        Me.LAYL004.Name = "LAYL004"
        Me.LAYL004.Size = New System.Drawing.Size(40, 13)
        Me.LAYL004.TabIndex = 13
        Me.LAYL004.Text = "Bleche"
        '
        'LAYL003
        '
        Me.LAYL003.AutoSize = True
        Me.LAYL003.Location = New System.Drawing.Point(24, 100)
        Me.LAYL003.Name = "LAYL003"
        Me.LAYL003.Size = New System.Drawing.Size(36, 13)
        Me.LAYL003.TabIndex = 13
        Me.LAYL003.Text = "Profile"
        '
        'LAYO008
        '
        Me.LAYO008.AutoSize = True
        Me.LAYO008.Location = New System.Drawing.Point(24, 173)
        Me.LAYO008.Name = "LAYO008"
        Me.LAYO008.Size = New System.Drawing.Size(79, 17)
        Me.LAYO008.TabIndex = 12
        Me.LAYO008.Text = "2D Section"
        Me.LAYO008.UseVisualStyleBackColor = True
        '
        'LAYO005
        '
        Me.LAYO005.AutoSize = True
        Me.LAYO005.Location = New System.Drawing.Point(152, 93)
        Me.LAYO005.Name = "LAYO005"
        Me.LAYO005.Size = New System.Drawing.Size(91, 17)
        Me.LAYO005.TabIndex = 11
        Me.LAYO005.Text = "Transparency"
        Me.LAYO005.UseVisualStyleBackColor = True
        '
        'LAYL005
        '
        Me.LAYL005.AutoSize = True
        Me.LAYL005.Location = New System.Drawing.Point(33, 423)
        Me.LAYL005.Name = "LAYL005"
        Me.LAYL005.Size = New System.Drawing.Size(49, 13)
        Me.LAYL005.TabIndex = 12
        Me.LAYL005.Text = "selection"
        '
        'LAYL006
        '
        Me.LAYL006.AutoSize = True
        Me.LAYL006.Location = New System.Drawing.Point(111, 423)
        Me.LAYL006.Name = "LAYL006"
        Me.LAYL006.Size = New System.Drawing.Size(39, 13)
        Me.LAYL006.TabIndex = 13
        Me.LAYL006.Text = "cancel"
        '
        'LAYO010
        '
        Me.LAYO010.AutoSize = True
        Me.LAYO010.Location = New System.Drawing.Point(152, 173)
        Me.LAYO010.Name = "LAYO010"
        Me.LAYO010.Size = New System.Drawing.Size(62, 17)
        Me.LAYO010.TabIndex = 15
        Me.LAYO010.Text = "Grid Off"
        Me.LAYO010.UseVisualStyleBackColor = True
        '
        'LAYL007
        '
        Me.LAYL007.AutoSize = True
        Me.LAYL007.Location = New System.Drawing.Point(171, 423)
        Me.LAYL007.Name = "LAYL007"
        Me.LAYL007.Size = New System.Drawing.Size(40, 13)
        Me.LAYL007.TabIndex = 14
        Me.LAYL007.Text = "Grit On"
        '
        'LAYL008
        '
        Me.LAYL008.AutoSize = True
        Me.LAYL008.Location = New System.Drawing.Point(226, 423)
        Me.LAYL008.Name = "LAYL008"
        Me.LAYL008.Size = New System.Drawing.Size(38, 13)
        Me.LAYL008.TabIndex = 14
        Me.LAYL008.Text = "Grit off"
        '
        'LAYH001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(302, 472)
        Me.Controls.Add(Me.LAYL008)
        Me.Controls.Add(Me.LAYL007)
        Me.Controls.Add(Me.LAYL006)
        Me.Controls.Add(Me.LAYL005)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LAYO001)
        Me.Controls.Add(Me.LAYB002)
        Me.Controls.Add(Me.LAYB001)
        Me.Controls.Add(Me.LAYC002)
        Me.Controls.Add(Me.LAYC001)
        Me.Controls.Add(Me.LAYL002)
        Me.Controls.Add(Me.LAYL001)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LAYH001"
        Me.ShowInTaskbar = False
        Me.Text = "Darstellung"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LAYL001 As Label
    Friend WithEvents LAYL002 As Label
    Friend WithEvents LAYC001 As ComboBox
    Friend WithEvents LAYC002 As ComboBox
    Friend WithEvents LAYB001 As Button
    Friend WithEvents LAYB002 As Button
    Friend WithEvents LAYO001 As CheckBox
    Friend WithEvents DA_Modeller As RadioButton
    Friend WithEvents DA_Acis As RadioButton
    Friend WithEvents LAYO002 As CheckBox
    Friend WithEvents LAYO006 As CheckBox
    Friend WithEvents LAYO007 As CheckBox
    Friend WithEvents LAYO003 As CheckBox
    Friend WithEvents LAYO004 As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LAYO008 As CheckBox
    Friend WithEvents LAYO005 As CheckBox
    Friend WithEvents LAYO009 As CheckBox
    Friend WithEvents LAYL004 As Label
    Friend WithEvents LAYL003 As Label
    Friend WithEvents LAYL005 As Label
    Friend WithEvents LAYL006 As Label
    Friend WithEvents LAYO010 As CheckBox
    Friend WithEvents LAYL007 As Label
    Friend WithEvents LAYL008 As Label
End Class
End Namespace
