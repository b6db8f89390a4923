Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EXPH001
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EXPH001))
        Me.EXPB001 = New System.Windows.Forms.Button()
        Me.EXPB002 = New System.Windows.Forms.Button()
        Me.SAT_pfad_txt = New System.Windows.Forms.TextBox()
        Me.SAT_pfad = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.EXPO003 = New System.Windows.Forms.CheckBox()
        Me.EXPR001 = New System.Windows.Forms.RadioButton()
        Me.EXPR002 = New System.Windows.Forms.RadioButton()
        Me.EXPG001 = New System.Windows.Forms.GroupBox()
        Me.EXPO004 = New System.Windows.Forms.CheckBox()
        Me.EXPO002 = New System.Windows.Forms.CheckBox()
        Me.EXPR003 = New System.Windows.Forms.RadioButton()
        Me.EXPG003 = New System.Windows.Forms.GroupBox()
        Me.SAT_pre1 = New System.Windows.Forms.TextBox()
        Me.EXPC001 = New System.Windows.Forms.ComboBox()
        Me.SAT_pos1 = New System.Windows.Forms.TextBox()
        Me.EXPC003 = New System.Windows.Forms.ComboBox()
        Me.SAT_pos3 = New System.Windows.Forms.TextBox()
        Me.SAT_pre3 = New System.Windows.Forms.TextBox()
        Me.EXPC002 = New System.Windows.Forms.ComboBox()
        Me.SAT_vorschau = New System.Windows.Forms.Label()
        Me.SAT_pos2 = New System.Windows.Forms.TextBox()
        Me.EXPL001 = New System.Windows.Forms.Label()
        Me.SAT_pre2 = New System.Windows.Forms.TextBox()
        Me.EXPG004 = New System.Windows.Forms.GroupBox()
        Me.EXPC006 = New System.Windows.Forms.ComboBox()
        Me.SAT_BGpos3 = New System.Windows.Forms.TextBox()
        Me.SAT_BGpre3 = New System.Windows.Forms.TextBox()
        Me.EXPC005 = New System.Windows.Forms.ComboBox()
        Me.SAT_BGvorschau = New System.Windows.Forms.Label()
        Me.SAT_BGpos2 = New System.Windows.Forms.TextBox()
        Me.EXPL002 = New System.Windows.Forms.Label()
        Me.SAT_BGpre2 = New System.Windows.Forms.TextBox()
        Me.SAT_BGpos1 = New System.Windows.Forms.TextBox()
        Me.EXPC004 = New System.Windows.Forms.ComboBox()
        Me.SAT_BGpre1 = New System.Windows.Forms.TextBox()
        Me.EXPG002 = New System.Windows.Forms.GroupBox()
        Me.EXPL004 = New System.Windows.Forms.Label()
        Me.EXPL003 = New System.Windows.Forms.Label()
        Me.EXPL005 = New System.Windows.Forms.Label()
        Me.SAT_Zeichnungsname = New System.Windows.Forms.TextBox()
        Me.SAT_Ordnerpfad = New System.Windows.Forms.TextBox()
        Me.SAT_slash = New System.Windows.Forms.Label()
        Me.EXPL006 = New System.Windows.Forms.Label()
        Me.EXPL007 = New System.Windows.Forms.Label()
        Me.EXPG001.SuspendLayout()
        Me.EXPG003.SuspendLayout()
        Me.EXPG004.SuspendLayout()
        Me.EXPG002.SuspendLayout()
        Me.SuspendLayout()
        '
        'EXPB001
        '
        Me.EXPB001.Location = New System.Drawing.Point(12, 207)
        Me.EXPB001.Name = "EXPB001"
        Me.EXPB001.Size = New System.Drawing.Size(141, 35)
        Me.EXPB001.TabIndex = 3
        Me.EXPB001.Text = "OK"
        Me.EXPB001.UseVisualStyleBackColor = True
        '
        'EXPB002
        '
        Me.EXPB002.Location = New System.Drawing.Point(176, 207)
        Me.EXPB002.Name = "EXPB002"
        Me.EXPB002.Size = New System.Drawing.Size(141, 35)
        Me.EXPB002.TabIndex = 0
        Me.EXPB002.Text = "Abbrechen"
        Me.EXPB002.UseVisualStyleBackColor = True
        '
        'SAT_pfad_txt
        '
        Me.SAT_pfad_txt.Location = New System.Drawing.Point(77, 55)
        Me.SAT_pfad_txt.Name = "SAT_pfad_txt"
        Me.SAT_pfad_txt.Size = New System.Drawing.Size(463, 20)
        Me.SAT_pfad_txt.TabIndex = 11
        '
        'SAT_pfad
        '
        Me.SAT_pfad.Image = CType(resources.GetObject("SAT_pfad.Image"), System.Drawing.Image)
        Me.SAT_pfad.Location = New System.Drawing.Point(19, 52)
        Me.SAT_pfad.Name = "SAT_pfad"
        Me.SAT_pfad.Size = New System.Drawing.Size(47, 25)
        Me.SAT_pfad.TabIndex = 9
        Me.SAT_pfad.UseVisualStyleBackColor = True
        '
        'EXPO003
        '
        Me.EXPO003.AutoSize = True
        Me.EXPO003.Location = New System.Drawing.Point(20, 19)
        Me.EXPO003.Name = "EXPO003"
        Me.EXPO003.Size = New System.Drawing.Size(244, 17)
        Me.EXPO003.TabIndex = 8
        Me.EXPO003.Text = "neuen Ordner aus Zeichnungsnamen erstellen"
        Me.EXPO003.UseVisualStyleBackColor = True
        '
        'EXPR001
        '
        Me.EXPR001.AutoSize = True
        Me.EXPR001.Checked = True
        Me.EXPR001.Location = New System.Drawing.Point(11, 25)
        Me.EXPR001.Name = "EXPR001"
        Me.EXPR001.Size = New System.Drawing.Size(222, 17)
        Me.EXPR001.TabIndex = 1
        Me.EXPR001.TabStop = True
        Me.EXPR001.Text = "Eine SAT Datei erzeugen (ganzes Modell)"
        Me.EXPR001.UseVisualStyleBackColor = True
        '
        'EXPR002
        '
        Me.EXPR002.AutoSize = True
        Me.EXPR002.Location = New System.Drawing.Point(11, 53)
        Me.EXPR002.Name = "EXPR002"
        Me.EXPR002.Size = New System.Drawing.Size(235, 17)
        Me.EXPR002.TabIndex = 2
        Me.EXPR002.Text = "Einzelne SAT Dateien erzeugen (pro Bauteil)"
        Me.EXPR002.UseVisualStyleBackColor = True
        '
        'EXPG001
        '
        Me.EXPG001.Controls.Add(Me.EXPO004)
        Me.EXPG001.Controls.Add(Me.EXPO002)
        Me.EXPG001.Controls.Add(Me.EXPR001)
        Me.EXPG001.Controls.Add(Me.EXPR003)
        Me.EXPG001.Controls.Add(Me.EXPR002)
        Me.EXPG001.Location = New System.Drawing.Point(13, 12)
        Me.EXPG001.Name = "EXPG001"
        Me.EXPG001.Size = New System.Drawing.Size(575, 84)
        Me.EXPG001.TabIndex = 0
        Me.EXPG001.TabStop = False
        Me.EXPG001.Text = "Exporteinstellung"
        '
        'EXPO004
        '
        Me.EXPO004.AutoSize = True
        Me.EXPO004.Location = New System.Drawing.Point(419, 48)
        Me.EXPO004.Name = "EXPO004"
        Me.EXPO004.Size = New System.Drawing.Size(138, 17)
        Me.EXPO004.TabIndex = 3
        Me.EXPO004.Text = "Alle Gruppen je Position"
        Me.EXPO004.UseVisualStyleBackColor = True
        '
        'EXPO002
        '
        Me.EXPO002.AutoSize = True
        Me.EXPO002.Location = New System.Drawing.Point(291, 48)
        Me.EXPO002.Name = "EXPO002"
        Me.EXPO002.Size = New System.Drawing.Size(122, 17)
        Me.EXPO002.TabIndex = 3
        Me.EXPO002.Text = "Und Lose Einzelteile"
        Me.EXPO002.UseVisualStyleBackColor = True
        '
        'EXPR003
        '
        Me.EXPR003.AutoSize = True
        Me.EXPR003.Location = New System.Drawing.Point(269, 25)
        Me.EXPR003.Name = "EXPR003"
        Me.EXPR003.Size = New System.Drawing.Size(240, 17)
        Me.EXPR003.TabIndex = 2
        Me.EXPR003.Text = "Einzelne SAT Dateien erzeugen ( Baugruppe)"
        Me.EXPR003.UseVisualStyleBackColor = True
        '
        'EXPG003
        '
        Me.EXPG003.Controls.Add(Me.SAT_pre1)
        Me.EXPG003.Controls.Add(Me.EXPC001)
        Me.EXPG003.Controls.Add(Me.SAT_pos1)
        Me.EXPG003.Controls.Add(Me.EXPC003)
        Me.EXPG003.Controls.Add(Me.SAT_pos3)
        Me.EXPG003.Controls.Add(Me.SAT_pre3)
        Me.EXPG003.Controls.Add(Me.EXPC002)
        Me.EXPG003.Controls.Add(Me.SAT_vorschau)
        Me.EXPG003.Controls.Add(Me.SAT_pos2)
        Me.EXPG003.Controls.Add(Me.EXPL001)
        Me.EXPG003.Controls.Add(Me.SAT_pre2)
        Me.EXPG003.Location = New System.Drawing.Point(13, 260)
        Me.EXPG003.Name = "EXPG003"
        Me.EXPG003.Size = New System.Drawing.Size(285, 160)
        Me.EXPG003.TabIndex = 1
        Me.EXPG003.TabStop = False
        Me.EXPG003.Text = "Export Dateinamen Einzelteile"
        '
        'SAT_pre1
        '
        Me.SAT_pre1.Location = New System.Drawing.Point(11, 23)
        Me.SAT_pre1.Name = "SAT_pre1"
        Me.SAT_pre1.Size = New System.Drawing.Size(57, 20)
        Me.SAT_pre1.TabIndex = 1
        '
        'EXPC001
        '
        Me.EXPC001.FormattingEnabled = True
        Me.EXPC001.Location = New System.Drawing.Point(73, 23)
        Me.EXPC001.Name = "EXPC001"
        Me.EXPC001.Size = New System.Drawing.Size(139, 21)
        Me.EXPC001.TabIndex = 2
        '
        'SAT_pos1
        '
        Me.SAT_pos1.Location = New System.Drawing.Point(217, 23)
        Me.SAT_pos1.Name = "SAT_pos1"
        Me.SAT_pos1.Size = New System.Drawing.Size(57, 20)
        Me.SAT_pos1.TabIndex = 3
        '
        'EXPC003
        '
        Me.EXPC003.FormattingEnabled = True
        Me.EXPC003.Location = New System.Drawing.Point(73, 76)
        Me.EXPC003.Name = "EXPC003"
        Me.EXPC003.Size = New System.Drawing.Size(139, 21)
        Me.EXPC003.TabIndex = 8
        '
        'SAT_pos3
        '
        Me.SAT_pos3.Location = New System.Drawing.Point(217, 76)
        Me.SAT_pos3.Name = "SAT_pos3"
        Me.SAT_pos3.Size = New System.Drawing.Size(57, 20)
        Me.SAT_pos3.TabIndex = 9
        '
        'SAT_pre3
        '
        Me.SAT_pre3.Location = New System.Drawing.Point(11, 76)
        Me.SAT_pre3.Name = "SAT_pre3"
        Me.SAT_pre3.Size = New System.Drawing.Size(57, 20)
        Me.SAT_pre3.TabIndex = 7
        '
        'EXPC002
        '
        Me.EXPC002.FormattingEnabled = True
        Me.EXPC002.Location = New System.Drawing.Point(73, 49)
        Me.EXPC002.Name = "EXPC002"
        Me.EXPC002.Size = New System.Drawing.Size(139, 21)
        Me.EXPC002.TabIndex = 5
        '
        'SAT_vorschau
        '
        Me.SAT_vorschau.AutoSize = True
        Me.SAT_vorschau.Location = New System.Drawing.Point(13, 135)
        Me.SAT_vorschau.Name = "SAT_vorschau"
        Me.SAT_vorschau.Size = New System.Drawing.Size(52, 13)
        Me.SAT_vorschau.TabIndex = 0
        Me.SAT_vorschau.Text = "Vorschau"
        '
        'SAT_pos2
        '
        Me.SAT_pos2.Location = New System.Drawing.Point(217, 49)
        Me.SAT_pos2.Name = "SAT_pos2"
        Me.SAT_pos2.Size = New System.Drawing.Size(57, 20)
        Me.SAT_pos2.TabIndex = 6
        '
        'EXPL001
        '
        Me.EXPL001.AutoSize = True
        Me.EXPL001.Location = New System.Drawing.Point(13, 111)
        Me.EXPL001.Name = "EXPL001"
        Me.EXPL001.Size = New System.Drawing.Size(52, 13)
        Me.EXPL001.TabIndex = 0
        Me.EXPL001.Text = "Vorschau"
        '
        'SAT_pre2
        '
        Me.SAT_pre2.Location = New System.Drawing.Point(11, 49)
        Me.SAT_pre2.Name = "SAT_pre2"
        Me.SAT_pre2.Size = New System.Drawing.Size(57, 20)
        Me.SAT_pre2.TabIndex = 4
        '
        'EXPG004
        '
        Me.EXPG004.Controls.Add(Me.EXPC006)
        Me.EXPG004.Controls.Add(Me.SAT_BGpos3)
        Me.EXPG004.Controls.Add(Me.SAT_BGpre3)
        Me.EXPG004.Controls.Add(Me.EXPC005)
        Me.EXPG004.Controls.Add(Me.SAT_BGvorschau)
        Me.EXPG004.Controls.Add(Me.SAT_BGpos2)
        Me.EXPG004.Controls.Add(Me.EXPL002)
        Me.EXPG004.Controls.Add(Me.SAT_BGpre2)
        Me.EXPG004.Controls.Add(Me.SAT_BGpos1)
        Me.EXPG004.Controls.Add(Me.EXPC004)
        Me.EXPG004.Controls.Add(Me.SAT_BGpre1)
        Me.EXPG004.Location = New System.Drawing.Point(304, 260)
        Me.EXPG004.Name = "EXPG004"
        Me.EXPG004.Size = New System.Drawing.Size(284, 160)
        Me.EXPG004.TabIndex = 1
        Me.EXPG004.TabStop = False
        Me.EXPG004.Text = "Export Dateinamen Baugruppe"
        '
        'EXPC006
        '
        Me.EXPC006.FormattingEnabled = True
        Me.EXPC006.Location = New System.Drawing.Point(73, 76)
        Me.EXPC006.Name = "EXPC006"
        Me.EXPC006.Size = New System.Drawing.Size(139, 21)
        Me.EXPC006.TabIndex = 8
        '
        'SAT_BGpos3
        '
        Me.SAT_BGpos3.Location = New System.Drawing.Point(217, 76)
        Me.SAT_BGpos3.Name = "SAT_BGpos3"
        Me.SAT_BGpos3.Size = New System.Drawing.Size(57, 20)
        Me.SAT_BGpos3.TabIndex = 9
        '
        'SAT_BGpre3
        '
        Me.SAT_BGpre3.Location = New System.Drawing.Point(11, 76)
        Me.SAT_BGpre3.Name = "SAT_BGpre3"
        Me.SAT_BGpre3.Size = New System.Drawing.Size(57, 20)
        Me.SAT_BGpre3.TabIndex = 7
        '
        'EXPC005
        '
        Me.EXPC005.FormattingEnabled = True
        Me.EXPC005.Location = New System.Drawing.Point(73, 49)
        Me.EXPC005.Name = "EXPC005"
        Me.EXPC005.Size = New System.Drawing.Size(139, 21)
        Me.EXPC005.TabIndex = 5
        '
        'SAT_BGvorschau
        '
        Me.SAT_BGvorschau.AutoSize = True
        Me.SAT_BGvorschau.Location = New System.Drawing.Point(13, 135)
        Me.SAT_BGvorschau.Name = "SAT_BGvorschau"
        Me.SAT_BGvorschau.Size = New System.Drawing.Size(52, 13)
        Me.SAT_BGvorschau.TabIndex = 0
        Me.SAT_BGvorschau.Text = "Vorschau"
        '
        'SAT_BGpos2
        '
        Me.SAT_BGpos2.Location = New System.Drawing.Point(217, 49)
        Me.SAT_BGpos2.Name = "SAT_BGpos2"
        Me.SAT_BGpos2.Size = New System.Drawing.Size(57, 20)
        Me.SAT_BGpos2.TabIndex = 6
        '
        'EXPL002
        '
        Me.EXPL002.AutoSize = True
        Me.EXPL002.Location = New System.Drawing.Point(13, 111)
        Me.EXPL002.Name = "EXPL002"
        Me.EXPL002.Size = New System.Drawing.Size(52, 13)
        Me.EXPL002.TabIndex = 0
        Me.EXPL002.Text = "Vorschau"
        '
        'SAT_BGpre2
        '
        Me.SAT_BGpre2.Location = New System.Drawing.Point(11, 49)
        Me.SAT_BGpre2.Name = "SAT_BGpre2"
        Me.SAT_BGpre2.Size = New System.Drawing.Size(57, 20)
        Me.SAT_BGpre2.TabIndex = 4
        '
        'SAT_BGpos1
        '
        Me.SAT_BGpos1.Location = New System.Drawing.Point(217, 23)
        Me.SAT_BGpos1.Name = "SAT_BGpos1"
        Me.SAT_BGpos1.Size = New System.Drawing.Size(57, 20)
        Me.SAT_BGpos1.TabIndex = 3
        '
        'EXPC004
        '
        Me.EXPC004.FormattingEnabled = True
        Me.EXPC004.Location = New System.Drawing.Point(73, 23)
        Me.EXPC004.Name = "EXPC004"
        Me.EXPC004.Size = New System.Drawing.Size(139, 21)
        Me.EXPC004.TabIndex = 2
        '
        'SAT_BGpre1
        '
        Me.SAT_BGpre1.Location = New System.Drawing.Point(11, 23)
        Me.SAT_BGpre1.Name = "SAT_BGpre1"
        Me.SAT_BGpre1.Size = New System.Drawing.Size(57, 20)
        Me.SAT_BGpre1.TabIndex = 1
        '
        'EXPG002
        '
        Me.EXPG002.Controls.Add(Me.SAT_pfad_txt)
        Me.EXPG002.Controls.Add(Me.SAT_pfad)
        Me.EXPG002.Controls.Add(Me.EXPO003)
        Me.EXPG002.Location = New System.Drawing.Point(12, 103)
        Me.EXPG002.Name = "EXPG002"
        Me.EXPG002.Size = New System.Drawing.Size(576, 89)
        Me.EXPG002.TabIndex = 2
        Me.EXPG002.TabStop = False
        Me.EXPG002.Text = "Ausgabepfad"
        '
        'EXPL004
        '
        Me.EXPL004.AutoSize = True
        Me.EXPL004.Location = New System.Drawing.Point(263, 471)
        Me.EXPL004.Name = "EXPL004"
        Me.EXPL004.Size = New System.Drawing.Size(87, 13)
        Me.EXPL004.TabIndex = 5
        Me.EXPL004.Text = "Common_Cancel"
        '
        'EXPL003
        '
        Me.EXPL003.AutoSize = True
        Me.EXPL003.Location = New System.Drawing.Point(263, 449)
        Me.EXPL003.Name = "EXPL003"
        Me.EXPL003.Size = New System.Drawing.Size(98, 13)
        Me.EXPL003.TabIndex = 4
        Me.EXPL003.Text = "Common_Selection"
        '
        'EXPL005
        '
        Me.EXPL005.AllowDrop = True
        Me.EXPL005.AutoSize = True
        Me.EXPL005.Location = New System.Drawing.Point(511, 445)
        Me.EXPL005.Name = "EXPL005"
        Me.EXPL005.Size = New System.Drawing.Size(40, 13)
        Me.EXPL005.TabIndex = 6
        Me.EXPL005.Text = "update"
        '
        'SAT_Zeichnungsname
        '
        Me.SAT_Zeichnungsname.Enabled = False
        Me.SAT_Zeichnungsname.Location = New System.Drawing.Point(13, 464)
        Me.SAT_Zeichnungsname.Name = "SAT_Zeichnungsname"
        Me.SAT_Zeichnungsname.Size = New System.Drawing.Size(199, 20)
        Me.SAT_Zeichnungsname.TabIndex = 8
        '
        'SAT_Ordnerpfad
        '
        Me.SAT_Ordnerpfad.Enabled = False
        Me.SAT_Ordnerpfad.Location = New System.Drawing.Point(13, 435)
        Me.SAT_Ordnerpfad.Name = "SAT_Ordnerpfad"
        Me.SAT_Ordnerpfad.Size = New System.Drawing.Size(197, 20)
        Me.SAT_Ordnerpfad.TabIndex = 9
        '
        'SAT_slash
        '
        Me.SAT_slash.AutoSize = True
        Me.SAT_slash.Location = New System.Drawing.Point(228, 467)
        Me.SAT_slash.Name = "SAT_slash"
        Me.SAT_slash.Size = New System.Drawing.Size(12, 13)
        Me.SAT_slash.TabIndex = 10
        Me.SAT_slash.Text = "\"
        '
        'EXPL006
        '
        Me.EXPL006.AutoSize = True
        Me.EXPL006.Location = New System.Drawing.Point(376, 449)
        Me.EXPL006.Name = "EXPL006"
        Me.EXPL006.Size = New System.Drawing.Size(82, 13)
        Me.EXPL006.TabIndex = 11
        Me.EXPL006.Text = "choose file path"
        '
        'EXPL007
        '
        Me.EXPL007.AutoSize = True
        Me.EXPL007.Location = New System.Drawing.Point(375, 471)
        Me.EXPL007.Name = "EXPL007"
        Me.EXPL007.Size = New System.Drawing.Size(77, 13)
        Me.EXPL007.TabIndex = 12
        Me.EXPL007.Text = "check file path"
        '
        'EXPH001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(596, 497)
        Me.Controls.Add(Me.EXPL007)
        Me.Controls.Add(Me.EXPL006)
        Me.Controls.Add(Me.SAT_slash)
        Me.Controls.Add(Me.SAT_Ordnerpfad)
        Me.Controls.Add(Me.SAT_Zeichnungsname)
        Me.Controls.Add(Me.EXPL005)
        Me.Controls.Add(Me.EXPL004)
        Me.Controls.Add(Me.EXPL003)
        Me.Controls.Add(Me.EXPG002)
        Me.Controls.Add(Me.EXPG004)
        Me.Controls.Add(Me.EXPG003)
        Me.Controls.Add(Me.EXPG001)
        Me.Controls.Add(Me.EXPB002)
        Me.Controls.Add(Me.EXPB001)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EXPH001"
        Me.ShowIcon = False
        Me.Text = "Export SAT Format"
        Me.EXPG001.ResumeLayout(False)
        Me.EXPG001.PerformLayout()
        Me.EXPG003.ResumeLayout(False)
        Me.EXPG003.PerformLayout()
        Me.EXPG004.ResumeLayout(False)
        Me.EXPG004.PerformLayout()
        Me.EXPG002.ResumeLayout(False)
        Me.EXPG002.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents EXPB001 As Button
    Friend WithEvents EXPB002 As Button
    Friend WithEvents SAT_pfad_txt As TextBox
    Friend WithEvents SAT_pfad As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents EXPO003 As CheckBox
    Friend WithEvents EXPR001 As RadioButton
    Friend WithEvents EXPR002 As RadioButton
    Friend WithEvents EXPG001 As GroupBox
    Friend WithEvents EXPG003 As GroupBox
    Friend WithEvents EXPC003 As ComboBox
    Friend WithEvents SAT_pre3 As TextBox
    Friend WithEvents EXPC002 As ComboBox
    Friend WithEvents SAT_vorschau As Label
    Friend WithEvents EXPL001 As Label
    Friend WithEvents SAT_pre2 As TextBox
    Friend WithEvents EXPC001 As ComboBox
    Friend WithEvents SAT_pre1 As TextBox
    Friend WithEvents EXPR003 As RadioButton
    Friend WithEvents EXPO002 As CheckBox
    Friend WithEvents EXPG004 As GroupBox
    Friend WithEvents EXPC006 As ComboBox
    Friend WithEvents SAT_BGpre3 As TextBox
    Friend WithEvents EXPC005 As ComboBox
    Friend WithEvents SAT_BGvorschau As Label
    Friend WithEvents EXPL002 As Label
    Friend WithEvents SAT_BGpre2 As TextBox
    Friend WithEvents EXPC004 As ComboBox
    Friend WithEvents SAT_BGpre1 As TextBox
    Friend WithEvents EXPG002 As GroupBox
    Friend WithEvents SAT_pos3 As TextBox
    Friend WithEvents SAT_pos2 As TextBox
    Friend WithEvents SAT_pos1 As TextBox
    Friend WithEvents SAT_BGpos3 As TextBox
    Friend WithEvents SAT_BGpos2 As TextBox
    Friend WithEvents SAT_BGpos1 As TextBox
    Friend WithEvents EXPL004 As Label
    Friend WithEvents EXPL003 As Label
    Friend WithEvents EXPL005 As Label
    Friend WithEvents SAT_Zeichnungsname As TextBox
    Friend WithEvents SAT_Ordnerpfad As TextBox
    Friend WithEvents SAT_slash As Label
    Friend WithEvents EXPL006 As Label
    Friend WithEvents EXPL007 As Label
    Friend WithEvents EXPO004 As CheckBox
End Class
End Namespace
