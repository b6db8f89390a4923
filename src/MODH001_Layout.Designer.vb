Namespace ProSteelTools
Partial Class MODH001
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(MODH001))
        Me.TabControl1 = New Windows.Forms.TabControl()
        Me.MODT001 = New Windows.Forms.TabPage()
        Me.MODB003 = New Windows.Forms.Button()
        Me.MODB002 = New Windows.Forms.Button()
        Me.MODB001 = New Windows.Forms.Button()
        Me.MODO008 = New Windows.Forms.CheckBox()
        Me.MODO007 = New Windows.Forms.CheckBox()
        Me.MODO006 = New Windows.Forms.CheckBox()
        Me.MODO005 = New Windows.Forms.CheckBox()
        Me.MODO004 = New Windows.Forms.CheckBox()
        Me.MODO003 = New Windows.Forms.CheckBox()
        Me.MODO002 = New Windows.Forms.CheckBox()
        Me.MODO001 = New Windows.Forms.CheckBox()
        Me.MODT002 = New Windows.Forms.TabPage()
        Me.MODB007 = New Windows.Forms.Button()
        Me.MODB006 = New Windows.Forms.Button()
        Me.MODB005 = New Windows.Forms.Button()
        Me.MODB004 = New Windows.Forms.Button()
        Me.MODG003 = New Windows.Forms.GroupBox()
        Me.BoErWinkelV = New Windows.Forms.TextBox()
        Me.BoErDMneuV = New Windows.Forms.TextBox()
        Me.BoErTiefeV = New Windows.Forms.TextBox()
        Me.MODL001 = New Windows.Forms.Label()
        Me.MODL002 = New Windows.Forms.Label()
        Me.MODR006 = New Windows.Forms.RadioButton()
        Me.MODR005 = New Windows.Forms.RadioButton()
        Me.MODC001 = New Windows.Forms.ComboBox()
        Me.MODG002 = New Windows.Forms.GroupBox()
        Me.Label1 = New Windows.Forms.Label()
        Me.BoZuAchseV = New Windows.Forms.TextBox()
        Me.BoZuBereichMax = New Windows.Forms.TextBox()
        Me.BoZuBereichMin = New Windows.Forms.TextBox()
        Me.BoZuDurchmV = New Windows.Forms.TextBox()
        Me.MODR004 = New Windows.Forms.RadioButton()
        Me.MODR003 = New Windows.Forms.RadioButton()
        Me.MODR002 = New Windows.Forms.RadioButton()
        Me.MODR001 = New Windows.Forms.RadioButton()
        Me.MODG001 = New Windows.Forms.GroupBox()
        Me.BoFiSack = New Windows.Forms.RadioButton()
        Me.BoFiStufe = New Windows.Forms.RadioButton()
        Me.BoFiSenk = New Windows.Forms.RadioButton()
        Me.BoFiLang = New Windows.Forms.RadioButton()
        Me.BoFiGewinde = New Windows.Forms.RadioButton()
        Me.BoFiBohrung = New Windows.Forms.RadioButton()
        Me.MODT003 = New Windows.Forms.TabPage()
        Me.MODB011 = New Windows.Forms.Button()
        Me.MODB010 = New Windows.Forms.Button()
        Me.MODB009 = New Windows.Forms.Button()
        Me.MODB008 = New Windows.Forms.Button()
        Me.MODG006 = New Windows.Forms.GroupBox()
        Me.ErKan2te = New Windows.Forms.TextBox()
        Me.ErKan1te = New Windows.Forms.TextBox()
        Me.MODL021 = New Windows.Forms.Label()
        Me.MODL020 = New Windows.Forms.Label()
        Me.MODR012 = New Windows.Forms.RadioButton()
        Me.MODR011 = New Windows.Forms.RadioButton()
        Me.MODC002 = New Windows.Forms.ComboBox()
        Me.MODG005 = New Windows.Forms.GroupBox()
        Me.MODR010 = New Windows.Forms.Label()
        Me.FilterKa2nte = New Windows.Forms.TextBox()
        Me.FilterKa1nte = New Windows.Forms.TextBox()
        Me.MODR009 = New Windows.Forms.RadioButton()
        Me.MODR008 = New Windows.Forms.RadioButton()
        Me.MODG004 = New Windows.Forms.GroupBox()
        Me.MODR007 = New Windows.Forms.RadioButton()
        Me.Fikonkav = New Windows.Forms.RadioButton()
        Me.Fikonvex = New Windows.Forms.RadioButton()
        Me.FiFase = New Windows.Forms.RadioButton()
        Me.MODL003 = New Windows.Forms.Label()
        Me.MODL004 = New Windows.Forms.Label()
        Me.MODL005 = New Windows.Forms.Label()
        Me.MODL006 = New Windows.Forms.Label()
        Me.MODL007 = New Windows.Forms.Label()
        Me.MODL008 = New Windows.Forms.Label()
        Me.MODL009 = New Windows.Forms.Label()
        Me.MODL010 = New Windows.Forms.Label()
        Me.MODL011 = New Windows.Forms.Label()
        Me.MODL012 = New Windows.Forms.Label()
        Me.MODL013 = New Windows.Forms.Label()
        Me.MODL014 = New Windows.Forms.Label()
        Me.MODL015 = New Windows.Forms.Label()
        Me.MODL016 = New Windows.Forms.Label()
        Me.MODL017 = New Windows.Forms.Label()
        Me.MODL018 = New Windows.Forms.Label()
        Me.MODL022 = New Windows.Forms.Label()
        Me.MODL023 = New Windows.Forms.Label()
        Me.MODL024 = New Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.MODT001.SuspendLayout()
        Me.MODT002.SuspendLayout()
        Me.MODG003.SuspendLayout()
        Me.MODG002.SuspendLayout()
        Me.MODG001.SuspendLayout()
        Me.MODT003.SuspendLayout()
        Me.MODG006.SuspendLayout()
        Me.MODG005.SuspendLayout()
        Me.MODG004.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.MODT001)
        Me.TabControl1.Controls.Add(Me.MODT002)
        Me.TabControl1.Controls.Add(Me.MODT003)
        Me.TabControl1.Location = New Drawing.Point(8, 8)
        Me.TabControl1.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New Drawing.Size(830, 474)
        Me.TabControl1.TabIndex = 0
        '
        'MODT001
        '
        Me.MODT001.Controls.Add(Me.MODB003)
        Me.MODT001.Controls.Add(Me.MODB002)
        Me.MODT001.Controls.Add(Me.MODB001)
        Me.MODT001.Controls.Add(Me.MODO008)
        Me.MODT001.Controls.Add(Me.MODO007)
        Me.MODT001.Controls.Add(Me.MODO006)
        Me.MODT001.Controls.Add(Me.MODO005)
        Me.MODT001.Controls.Add(Me.MODO004)
        Me.MODT001.Controls.Add(Me.MODO003)
        Me.MODT001.Controls.Add(Me.MODO002)
        Me.MODT001.Controls.Add(Me.MODO001)
        Me.MODT001.Location = New Drawing.Point(4, 29)
        Me.MODT001.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODT001.Name = "MODT001"
        Me.MODT001.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODT001.Size = New Drawing.Size(822, 441)
        Me.MODT001.TabIndex = 0
        Me.MODT001.Text = "Allgemein"
        Me.MODT001.UseVisualStyleBackColor = True
        '
        'MODB003
        '
        Me.MODB003.Location = New Drawing.Point(512, 194)
        Me.MODB003.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB003.Name = "MODB003"
        Me.MODB003.Size = New Drawing.Size(171, 44)
        Me.MODB003.TabIndex = 1
        Me.MODB003.Text = "Abbrechen"
        Me.MODB003.UseVisualStyleBackColor = True
        '
        'MODB002
        '
        Me.MODB002.Location = New Drawing.Point(512, 128)
        Me.MODB002.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB002.Name = "MODB002"
        Me.MODB002.Size = New Drawing.Size(171, 44)
        Me.MODB002.TabIndex = 1
        Me.MODB002.Text = "Entfernen"
        Me.MODB002.UseVisualStyleBackColor = True
        '
        'MODB001
        '
        Me.MODB001.Location = New Drawing.Point(512, 57)
        Me.MODB001.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB001.Name = "MODB001"
        Me.MODB001.Size = New Drawing.Size(171, 44)
        Me.MODB001.TabIndex = 1
        Me.MODB001.Text = "Suchen"
        Me.MODB001.UseVisualStyleBackColor = True
        '
        'MODO008
        '
        Me.MODO008.AutoSize = True
        Me.MODO008.Location = New Drawing.Point(246, 342)
        Me.MODO008.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO008.Name = "MODO008"
        Me.MODO008.Size = New Drawing.Size(61, 24)
        Me.MODO008.TabIndex = 0
        Me.MODO008.Text = "Alle"
        Me.MODO008.UseVisualStyleBackColor = True
        '
        'MODO007
        '
        Me.MODO007.AutoSize = True
        Me.MODO007.Location = New Drawing.Point(87, 342)
        Me.MODO007.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO007.Name = "MODO007"
        Me.MODO007.Size = New Drawing.Size(86, 24)
        Me.MODO007.TabIndex = 0
        Me.MODO007.Text = "Kanten"
        Me.MODO007.UseVisualStyleBackColor = True
        '
        'MODO006
        '
        Me.MODO006.AutoSize = True
        Me.MODO006.Location = New Drawing.Point(87, 297)
        Me.MODO006.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO006.Name = "MODO006"
        Me.MODO006.Size = New Drawing.Size(80, 24)
        Me.MODO006.TabIndex = 0
        Me.MODO006.Text = "Fasen"
        Me.MODO006.UseVisualStyleBackColor = True
        '
        'MODO005
        '
        Me.MODO005.AutoSize = True
        Me.MODO005.Location = New Drawing.Point(87, 218)
        Me.MODO005.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO005.Name = "MODO005"
        Me.MODO005.Size = New Drawing.Size(94, 24)
        Me.MODO005.TabIndex = 0
        Me.MODO005.Text = "Boolean"
        Me.MODO005.UseVisualStyleBackColor = True
        '
        'MODO004
        '
        Me.MODO004.AutoSize = True
        Me.MODO004.Location = New Drawing.Point(87, 174)
        Me.MODO004.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO004.Name = "MODO004"
        Me.MODO004.Size = New Drawing.Size(136, 24)
        Me.MODO004.TabIndex = 0
        Me.MODO004.Text = "Auslassungen"
        Me.MODO004.UseVisualStyleBackColor = True
        '
        'MODO003
        '
        Me.MODO003.AutoSize = True
        Me.MODO003.Location = New Drawing.Point(87, 130)
        Me.MODO003.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO003.Name = "MODO003"
        Me.MODO003.Size = New Drawing.Size(120, 24)
        Me.MODO003.TabIndex = 0
        Me.MODO003.Text = "Polyschnitte"
        Me.MODO003.UseVisualStyleBackColor = True
        '
        'MODO002
        '
        Me.MODO002.AutoSize = True
        Me.MODO002.Location = New Drawing.Point(87, 88)
        Me.MODO002.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO002.Name = "MODO002"
        Me.MODO002.Size = New Drawing.Size(94, 24)
        Me.MODO002.TabIndex = 0
        Me.MODO002.Text = "Schnitte"
        Me.MODO002.UseVisualStyleBackColor = True
        '
        'MODO001
        '
        Me.MODO001.AutoSize = True
        Me.MODO001.Location = New Drawing.Point(87, 44)
        Me.MODO001.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODO001.Name = "MODO001"
        Me.MODO001.Size = New Drawing.Size(114, 24)
        Me.MODO001.TabIndex = 0
        Me.MODO001.Text = "Bohrungen"
        Me.MODO001.UseVisualStyleBackColor = True
        '
        'MODT002
        '
        Me.MODT002.Controls.Add(Me.MODB007)
        Me.MODT002.Controls.Add(Me.MODB006)
        Me.MODT002.Controls.Add(Me.MODB005)
        Me.MODT002.Controls.Add(Me.MODB004)
        Me.MODT002.Controls.Add(Me.MODG003)
        Me.MODT002.Controls.Add(Me.MODG002)
        Me.MODT002.Controls.Add(Me.MODG001)
        Me.MODT002.Location = New Drawing.Point(4, 29)
        Me.MODT002.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODT002.Name = "MODT002"
        Me.MODT002.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODT002.Size = New Drawing.Size(822, 441)
        Me.MODT002.TabIndex = 1
        Me.MODT002.Text = "Bohrungen"
        Me.MODT002.UseVisualStyleBackColor = True
        '
        'MODB007
        '
        Me.MODB007.Location = New Drawing.Point(627, 360)
        Me.MODB007.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB007.Name = "MODB007"
        Me.MODB007.Size = New Drawing.Size(171, 54)
        Me.MODB007.TabIndex = 3
        Me.MODB007.Text = "Abbrechen"
        Me.MODB007.UseVisualStyleBackColor = True
        '
        'MODB006
        '
        Me.MODB006.Location = New Drawing.Point(428, 360)
        Me.MODB006.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB006.Name = "MODB006"
        Me.MODB006.Size = New Drawing.Size(171, 54)
        Me.MODB006.TabIndex = 3
        Me.MODB006.Text = "Ersetzen"
        Me.MODB006.UseVisualStyleBackColor = True
        '
        'MODB005
        '
        Me.MODB005.Location = New Drawing.Point(225, 362)
        Me.MODB005.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB005.Name = "MODB005"
        Me.MODB005.Size = New Drawing.Size(171, 54)
        Me.MODB005.TabIndex = 3
        Me.MODB005.Text = "Entfernen"
        Me.MODB005.UseVisualStyleBackColor = True
        '
        'MODB004
        '
        Me.MODB004.Location = New Drawing.Point(26, 362)
        Me.MODB004.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB004.Name = "MODB004"
        Me.MODB004.Size = New Drawing.Size(171, 54)
        Me.MODB004.TabIndex = 3
        Me.MODB004.Text = "Suchen"
        Me.MODB004.UseVisualStyleBackColor = True
        '
        'MODG003
        '
        Me.MODG003.Controls.Add(Me.BoErWinkelV)
        Me.MODG003.Controls.Add(Me.BoErDMneuV)
        Me.MODG003.Controls.Add(Me.BoErTiefeV)
        Me.MODG003.Controls.Add(Me.MODL001)
        Me.MODG003.Controls.Add(Me.MODL002)
        Me.MODG003.Controls.Add(Me.MODR006)
        Me.MODG003.Controls.Add(Me.MODR005)
        Me.MODG003.Controls.Add(Me.MODC001)
        Me.MODG003.Location = New Drawing.Point(416, 96)
        Me.MODG003.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG003.Name = "MODG003"
        Me.MODG003.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG003.Size = New Drawing.Size(390, 248)
        Me.MODG003.TabIndex = 2
        Me.MODG003.TabStop = False
        Me.MODG003.Text = "Ersetzen"
        '
        'BoErWinkelV
        '
        Me.BoErWinkelV.Location = New Drawing.Point(276, 186)
        Me.BoErWinkelV.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoErWinkelV.Name = "BoErWinkelV"
        Me.BoErWinkelV.Size = New Drawing.Size(73, 26)
        Me.BoErWinkelV.TabIndex = 9
        Me.BoErWinkelV.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'BoErDMneuV
        '
        Me.BoErDMneuV.Enabled = False
        Me.BoErDMneuV.Location = New Drawing.Point(276, 134)
        Me.BoErDMneuV.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoErDMneuV.Name = "BoErDMneuV"
        Me.BoErDMneuV.Size = New Drawing.Size(73, 26)
        Me.BoErDMneuV.TabIndex = 7
        Me.BoErDMneuV.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'BoErTiefeV
        '
        Me.BoErTiefeV.Location = New Drawing.Point(80, 186)
        Me.BoErTiefeV.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoErTiefeV.Name = "BoErTiefeV"
        Me.BoErTiefeV.Size = New Drawing.Size(73, 26)
        Me.BoErTiefeV.TabIndex = 8
        Me.BoErTiefeV.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'MODL001
        '
        Me.MODL001.AutoSize = True
        Me.MODL001.Location = New Drawing.Point(164, 192)
        Me.MODL001.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL001.Name = "MODL001"
        Me.MODL001.Size = New Drawing.Size(104, 20)
        Me.MODL001.TabIndex = 2
        Me.MODL001.Text = "Durchmesser"
        Me.MODL001.TextAlign = Drawing.ContentAlignment.TopRight
        '
        'MODL002
        '
        Me.MODL002.AutoSize = True
        Me.MODL002.Location = New Drawing.Point(24, 192)
        Me.MODL002.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL002.Name = "MODL002"
        Me.MODL002.Size = New Drawing.Size(44, 20)
        Me.MODL002.TabIndex = 2
        Me.MODL002.Text = "Tiefe"
        '
        'MODR006
        '
        Me.MODR006.AutoSize = True
        Me.MODR006.Enabled = False
        Me.MODR006.Location = New Drawing.Point(32, 138)
        Me.MODR006.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR006.Name = "MODR006"
        Me.MODR006.Size = New Drawing.Size(174, 24)
        Me.MODR006.TabIndex = 1
        Me.MODR006.Text = "neuer Durchmesser"
        Me.MODR006.UseVisualStyleBackColor = True
        '
        'MODR005
        '
        Me.MODR005.AutoSize = True
        Me.MODR005.Checked = True
        Me.MODR005.Enabled = False
        Me.MODR005.Location = New Drawing.Point(33, 92)
        Me.MODR005.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR005.Name = "MODR005"
        Me.MODR005.Size = New Drawing.Size(216, 24)
        Me.MODR005.TabIndex = 1
        Me.MODR005.TabStop = True
        Me.MODR005.Text = "Durchmesser beibehalten"
        Me.MODR005.UseVisualStyleBackColor = True
        '
        'MODC001
        '
        Me.MODC001.FormattingEnabled = True
        Me.MODC001.Location = New Drawing.Point(63, 32)
        Me.MODC001.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODC001.Name = "MODC001"
        Me.MODC001.Size = New Drawing.Size(268, 28)
        Me.MODC001.TabIndex = 6
        '
        'MODG002
        '
        Me.MODG002.Controls.Add(Me.Label1)
        Me.MODG002.Controls.Add(Me.BoZuAchseV)
        Me.MODG002.Controls.Add(Me.BoZuBereichMax)
        Me.MODG002.Controls.Add(Me.BoZuBereichMin)
        Me.MODG002.Controls.Add(Me.BoZuDurchmV)
        Me.MODG002.Controls.Add(Me.MODR004)
        Me.MODG002.Controls.Add(Me.MODR003)
        Me.MODG002.Controls.Add(Me.MODR002)
        Me.MODG002.Controls.Add(Me.MODR001)
        Me.MODG002.Location = New Drawing.Point(15, 96)
        Me.MODG002.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG002.Name = "MODG002"
        Me.MODG002.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG002.Size = New Drawing.Size(390, 248)
        Me.MODG002.TabIndex = 1
        Me.MODG002.TabStop = False
        Me.MODG002.Text = "zusätzliche Filter"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Drawing.Point(291, 138)
        Me.Label1.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Drawing.Size(14, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "-"
        '
        'BoZuAchseV
        '
        Me.BoZuAchseV.Location = New Drawing.Point(262, 178)
        Me.BoZuAchseV.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoZuAchseV.Name = "BoZuAchseV"
        Me.BoZuAchseV.Size = New Drawing.Size(73, 26)
        Me.BoZuAchseV.TabIndex = 5
        Me.BoZuAchseV.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'BoZuBereichMax
        '
        Me.BoZuBereichMax.Location = New Drawing.Point(308, 132)
        Me.BoZuBereichMax.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoZuBereichMax.Name = "BoZuBereichMax"
        Me.BoZuBereichMax.Size = New Drawing.Size(73, 26)
        Me.BoZuBereichMax.TabIndex = 4
        Me.BoZuBereichMax.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'BoZuBereichMin
        '
        Me.BoZuBereichMin.Location = New Drawing.Point(214, 132)
        Me.BoZuBereichMin.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoZuBereichMin.Name = "BoZuBereichMin"
        Me.BoZuBereichMin.Size = New Drawing.Size(73, 26)
        Me.BoZuBereichMin.TabIndex = 3
        Me.BoZuBereichMin.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'BoZuDurchmV
        '
        Me.BoZuDurchmV.Location = New Drawing.Point(261, 87)
        Me.BoZuDurchmV.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoZuDurchmV.Name = "BoZuDurchmV"
        Me.BoZuDurchmV.Size = New Drawing.Size(73, 26)
        Me.BoZuDurchmV.TabIndex = 2
        Me.BoZuDurchmV.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'MODR004
        '
        Me.MODR004.AutoSize = True
        Me.MODR004.Location = New Drawing.Point(26, 183)
        Me.MODR004.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR004.Name = "MODR004"
        Me.MODR004.Size = New Drawing.Size(142, 24)
        Me.MODR004.TabIndex = 1
        Me.MODR004.Text = "Langlochachse"
        Me.MODR004.UseVisualStyleBackColor = True
        '
        'MODR003
        '
        Me.MODR003.AutoSize = True
        Me.MODR003.Location = New Drawing.Point(26, 134)
        Me.MODR003.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR003.Name = "MODR003"
        Me.MODR003.Size = New Drawing.Size(181, 24)
        Me.MODR003.TabIndex = 1
        Me.MODR003.Text = "Durchmesserbereich"
        Me.MODR003.UseVisualStyleBackColor = True
        '
        'MODR002
        '
        Me.MODR002.AutoSize = True
        Me.MODR002.Location = New Drawing.Point(26, 86)
        Me.MODR002.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR002.Name = "MODR002"
        Me.MODR002.Size = New Drawing.Size(129, 24)
        Me.MODR002.TabIndex = 1
        Me.MODR002.Text = "Durchmesser"
        Me.MODR002.UseVisualStyleBackColor = True
        '
        'MODR001
        '
        Me.MODR001.AutoSize = True
        Me.MODR001.Checked = True
        Me.MODR001.Location = New Drawing.Point(26, 44)
        Me.MODR001.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR001.Name = "MODR001"
        Me.MODR001.Size = New Drawing.Size(65, 24)
        Me.MODR001.TabIndex = 1
        Me.MODR001.TabStop = True
        Me.MODR001.Text = "Kein"
        Me.MODR001.UseVisualStyleBackColor = True
        '
        'MODG001
        '
        Me.MODG001.Controls.Add(Me.BoFiSack)
        Me.MODG001.Controls.Add(Me.BoFiStufe)
        Me.MODG001.Controls.Add(Me.BoFiSenk)
        Me.MODG001.Controls.Add(Me.BoFiLang)
        Me.MODG001.Controls.Add(Me.BoFiGewinde)
        Me.MODG001.Controls.Add(Me.BoFiBohrung)
        Me.MODG001.Location = New Drawing.Point(16, 12)
        Me.MODG001.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG001.Name = "MODG001"
        Me.MODG001.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG001.Size = New Drawing.Size(789, 78)
        Me.MODG001.TabIndex = 0
        Me.MODG001.TabStop = False
        Me.MODG001.Text = "Filter Bohrung"
        '
        'BoFiSack
        '
        Me.BoFiSack.AutoSize = True
        Me.BoFiSack.Image = CType(resources.GetObject("BoFiSack.Image"), Drawing.Image)
        Me.BoFiSack.Location = New Drawing.Point(414, 24)
        Me.BoFiSack.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoFiSack.Name = "BoFiSack"
        Me.BoFiSack.Size = New Drawing.Size(80, 24)
        Me.BoFiSack.TabIndex = 0
        Me.BoFiSack.UseVisualStyleBackColor = True
        '
        'BoFiStufe
        '
        Me.BoFiStufe.AutoSize = True
        Me.BoFiStufe.Image = CType(resources.GetObject("BoFiStufe.Image"), Drawing.Image)
        Me.BoFiStufe.Location = New Drawing.Point(278, 24)
        Me.BoFiStufe.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoFiStufe.Name = "BoFiStufe"
        Me.BoFiStufe.Size = New Drawing.Size(82, 24)
        Me.BoFiStufe.TabIndex = 0
        Me.BoFiStufe.UseVisualStyleBackColor = True
        '
        'BoFiSenk
        '
        Me.BoFiSenk.AutoSize = True
        Me.BoFiSenk.Image = CType(resources.GetObject("BoFiSenk.Image"), Drawing.Image)
        Me.BoFiSenk.Location = New Drawing.Point(136, 24)
        Me.BoFiSenk.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoFiSenk.Name = "BoFiSenk"
        Me.BoFiSenk.Size = New Drawing.Size(82, 24)
        Me.BoFiSenk.TabIndex = 0
        Me.BoFiSenk.UseVisualStyleBackColor = True
        '
        'BoFiLang
        '
        Me.BoFiLang.AutoSize = True
        Me.BoFiLang.Image = CType(resources.GetObject("BoFiLang.Image"), Drawing.Image)
        Me.BoFiLang.Location = New Drawing.Point(662, 24)
        Me.BoFiLang.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoFiLang.Name = "BoFiLang"
        Me.BoFiLang.Size = New Drawing.Size(81, 24)
        Me.BoFiLang.TabIndex = 0
        Me.BoFiLang.UseVisualStyleBackColor = True
        '
        'BoFiGewinde
        '
        Me.BoFiGewinde.AutoSize = True
        Me.BoFiGewinde.Image = CType(resources.GetObject("BoFiGewinde.Image"), Drawing.Image)
        Me.BoFiGewinde.Location = New Drawing.Point(537, 24)
        Me.BoFiGewinde.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoFiGewinde.Name = "BoFiGewinde"
        Me.BoFiGewinde.Size = New Drawing.Size(82, 24)
        Me.BoFiGewinde.TabIndex = 0
        Me.BoFiGewinde.UseVisualStyleBackColor = True
        '
        'BoFiBohrung
        '
        Me.BoFiBohrung.AutoSize = True
        Me.BoFiBohrung.Checked = True
        Me.BoFiBohrung.Image = CType(resources.GetObject("BoFiBohrung.Image"), Drawing.Image)
        Me.BoFiBohrung.Location = New Drawing.Point(10, 24)
        Me.BoFiBohrung.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoFiBohrung.Name = "BoFiBohrung"
        Me.BoFiBohrung.Size = New Drawing.Size(83, 24)
        Me.BoFiBohrung.TabIndex = 0
        Me.BoFiBohrung.TabStop = True
        Me.BoFiBohrung.Tag = "normale Bohrung"
        Me.BoFiBohrung.UseVisualStyleBackColor = True
        '
        'MODT003
        '
        Me.MODT003.Controls.Add(Me.MODB011)
        Me.MODT003.Controls.Add(Me.MODB010)
        Me.MODT003.Controls.Add(Me.MODB009)
        Me.MODT003.Controls.Add(Me.MODB008)
        Me.MODT003.Controls.Add(Me.MODG006)
        Me.MODT003.Controls.Add(Me.MODG005)
        Me.MODT003.Controls.Add(Me.MODG004)
        Me.MODT003.Location = New Drawing.Point(4, 29)
        Me.MODT003.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODT003.Name = "MODT003"
        Me.MODT003.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODT003.Size = New Drawing.Size(822, 441)
        Me.MODT003.TabIndex = 2
        Me.MODT003.Text = "Fasen"
        Me.MODT003.UseVisualStyleBackColor = True
        '
        'MODB011
        '
        Me.MODB011.Location = New Drawing.Point(627, 360)
        Me.MODB011.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB011.Name = "MODB011"
        Me.MODB011.Size = New Drawing.Size(171, 54)
        Me.MODB011.TabIndex = 6
        Me.MODB011.Text = "Abbrechen"
        Me.MODB011.UseVisualStyleBackColor = True
        '
        'MODB010
        '
        Me.MODB010.Location = New Drawing.Point(428, 360)
        Me.MODB010.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB010.Name = "MODB010"
        Me.MODB010.Size = New Drawing.Size(171, 54)
        Me.MODB010.TabIndex = 5
        Me.MODB010.Text = "Ersetzen"
        Me.MODB010.UseVisualStyleBackColor = True
        '
        'MODB009
        '
        Me.MODB009.Location = New Drawing.Point(225, 362)
        Me.MODB009.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB009.Name = "MODB009"
        Me.MODB009.Size = New Drawing.Size(171, 54)
        Me.MODB009.TabIndex = 4
        Me.MODB009.Text = "Entfernen"
        Me.MODB009.UseVisualStyleBackColor = True
        '
        'MODB008
        '
        Me.MODB008.Location = New Drawing.Point(26, 362)
        Me.MODB008.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODB008.Name = "MODB008"
        Me.MODB008.Size = New Drawing.Size(171, 54)
        Me.MODB008.TabIndex = 3
        Me.MODB008.Text = "Suchen"
        Me.MODB008.UseVisualStyleBackColor = True
        '
        'MODG006
        '
        Me.MODG006.Controls.Add(Me.ErKan2te)
        Me.MODG006.Controls.Add(Me.ErKan1te)
        Me.MODG006.Controls.Add(Me.MODL021)
        Me.MODG006.Controls.Add(Me.MODL020)
        Me.MODG006.Controls.Add(Me.MODR012)
        Me.MODG006.Controls.Add(Me.MODR011)
        Me.MODG006.Controls.Add(Me.MODC002)
        Me.MODG006.Location = New Drawing.Point(417, 117)
        Me.MODG006.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG006.Name = "MODG006"
        Me.MODG006.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG006.Size = New Drawing.Size(382, 220)
        Me.MODG006.TabIndex = 2
        Me.MODG006.TabStop = False
        Me.MODG006.Text = "Ersetzen"
        '
        'ErKan2te
        '
        Me.ErKan2te.Enabled = False
        Me.ErKan2te.Location = New Drawing.Point(273, 168)
        Me.ErKan2te.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.ErKan2te.Name = "ErKan2te"
        Me.ErKan2te.Size = New Drawing.Size(79, 26)
        Me.ErKan2te.TabIndex = 5
        Me.ErKan2te.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'ErKan1te
        '
        Me.ErKan1te.Enabled = False
        Me.ErKan1te.Location = New Drawing.Point(105, 168)
        Me.ErKan1te.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.ErKan1te.Name = "ErKan1te"
        Me.ErKan1te.Size = New Drawing.Size(79, 26)
        Me.ErKan1te.TabIndex = 4
        Me.ErKan1te.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'MODL021
        '
        Me.MODL021.AutoSize = True
        Me.MODL021.Location = New Drawing.Point(194, 176)
        Me.MODL021.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL021.Name = "MODL021"
        Me.MODL021.Size = New Drawing.Size(64, 20)
        Me.MODL021.TabIndex = 3
        Me.MODL021.Text = "Kante 2"
        '
        'MODL020
        '
        Me.MODL020.AutoSize = True
        Me.MODL020.Location = New Drawing.Point(24, 176)
        Me.MODL020.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL020.Name = "MODL020"
        Me.MODL020.Size = New Drawing.Size(64, 20)
        Me.MODL020.TabIndex = 3
        Me.MODL020.Text = "Kante 1"
        '
        'MODR012
        '
        Me.MODR012.AutoSize = True
        Me.MODR012.Location = New Drawing.Point(78, 117)
        Me.MODR012.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR012.Name = "MODR012"
        Me.MODR012.Size = New Drawing.Size(84, 24)
        Me.MODR012.TabIndex = 2
        Me.MODR012.TabStop = True
        Me.MODR012.Text = "ändern"
        Me.MODR012.UseVisualStyleBackColor = True
        '
        'MODR011
        '
        Me.MODR011.AutoSize = True
        Me.MODR011.Checked = True
        Me.MODR011.Location = New Drawing.Point(78, 82)
        Me.MODR011.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR011.Name = "MODR011"
        Me.MODR011.Size = New Drawing.Size(98, 24)
        Me.MODR011.TabIndex = 1
        Me.MODR011.TabStop = True
        Me.MODR011.Text = "belassen"
        Me.MODR011.UseVisualStyleBackColor = True
        '
        'MODC002
        '
        Me.MODC002.FormattingEnabled = True
        Me.MODC002.Location = New Drawing.Point(78, 28)
        Me.MODC002.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODC002.Name = "MODC002"
        Me.MODC002.Size = New Drawing.Size(272, 28)
        Me.MODC002.TabIndex = 0
        '
        'MODG005
        '
        Me.MODG005.Controls.Add(Me.MODR010)
        Me.MODG005.Controls.Add(Me.FilterKa2nte)
        Me.MODG005.Controls.Add(Me.FilterKa1nte)
        Me.MODG005.Controls.Add(Me.MODR009)
        Me.MODG005.Controls.Add(Me.MODR008)
        Me.MODG005.Location = New Drawing.Point(18, 117)
        Me.MODG005.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG005.Name = "MODG005"
        Me.MODG005.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG005.Size = New Drawing.Size(390, 222)
        Me.MODG005.TabIndex = 1
        Me.MODG005.TabStop = False
        Me.MODG005.Text = "Zusätzliche Filter"
        '
        'MODR010
        '
        Me.MODR010.AutoSize = True
        Me.MODR010.Location = New Drawing.Point(123, 166)
        Me.MODR010.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODR010.Name = "MODR010"
        Me.MODR010.Size = New Drawing.Size(22, 20)
        Me.MODR010.TabIndex = 5
        Me.MODR010.Text = "2."
        '
        'FilterKa2nte
        '
        Me.FilterKa2nte.Enabled = False
        Me.FilterKa2nte.Location = New Drawing.Point(190, 164)
        Me.FilterKa2nte.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.FilterKa2nte.Name = "FilterKa2nte"
        Me.FilterKa2nte.Size = New Drawing.Size(127, 26)
        Me.FilterKa2nte.TabIndex = 4
        Me.FilterKa2nte.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'FilterKa1nte
        '
        Me.FilterKa1nte.Enabled = False
        Me.FilterKa1nte.Location = New Drawing.Point(190, 110)
        Me.FilterKa1nte.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.FilterKa1nte.Name = "FilterKa1nte"
        Me.FilterKa1nte.Size = New Drawing.Size(127, 26)
        Me.FilterKa1nte.TabIndex = 3
        Me.FilterKa1nte.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'MODR009
        '
        Me.MODR009.AutoSize = True
        Me.MODR009.Location = New Drawing.Point(28, 106)
        Me.MODR009.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR009.Name = "MODR009"
        Me.MODR009.Size = New Drawing.Size(114, 24)
        Me.MODR009.TabIndex = 1
        Me.MODR009.Text = "Kanten    1."
        Me.MODR009.UseVisualStyleBackColor = True
        '
        'MODR008
        '
        Me.MODR008.AutoSize = True
        Me.MODR008.Checked = True
        Me.MODR008.Location = New Drawing.Point(28, 50)
        Me.MODR008.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR008.Name = "MODR008"
        Me.MODR008.Size = New Drawing.Size(63, 24)
        Me.MODR008.TabIndex = 0
        Me.MODR008.TabStop = True
        Me.MODR008.Text = "kein"
        Me.MODR008.UseVisualStyleBackColor = True
        '
        'MODG004
        '
        Me.MODG004.Controls.Add(Me.MODR007)
        Me.MODG004.Controls.Add(Me.Fikonkav)
        Me.MODG004.Controls.Add(Me.Fikonvex)
        Me.MODG004.Controls.Add(Me.FiFase)
        Me.MODG004.Location = New Drawing.Point(18, 16)
        Me.MODG004.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG004.Name = "MODG004"
        Me.MODG004.Padding = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODG004.Size = New Drawing.Size(783, 86)
        Me.MODG004.TabIndex = 0
        Me.MODG004.TabStop = False
        Me.MODG004.Text = "Filter Fasen"
        '
        'MODR007
        '
        Me.MODR007.AutoSize = True
        Me.MODR007.Location = New Drawing.Point(550, 42)
        Me.MODR007.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MODR007.Name = "MODR007"
        Me.MODR007.Size = New Drawing.Size(60, 24)
        Me.MODR007.TabIndex = 3
        Me.MODR007.TabStop = True
        Me.MODR007.Text = "Alle"
        Me.MODR007.UseVisualStyleBackColor = True
        '
        'Fikonkav
        '
        Me.Fikonkav.AutoSize = True
        Me.Fikonkav.Image = CType(resources.GetObject("Fikonkav.Image"), Drawing.Image)
        Me.Fikonkav.Location = New Drawing.Point(399, 34)
        Me.Fikonkav.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.Fikonkav.Name = "Fikonkav"
        Me.Fikonkav.Size = New Drawing.Size(77, 25)
        Me.Fikonkav.TabIndex = 2
        Me.Fikonkav.UseVisualStyleBackColor = True
        '
        'Fikonvex
        '
        Me.Fikonvex.AutoSize = True
        Me.Fikonvex.Image = CType(resources.GetObject("Fikonvex.Image"), Drawing.Image)
        Me.Fikonvex.Location = New Drawing.Point(220, 36)
        Me.Fikonvex.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.Fikonvex.Name = "Fikonvex"
        Me.Fikonvex.Size = New Drawing.Size(75, 25)
        Me.Fikonvex.TabIndex = 1
        Me.Fikonvex.UseVisualStyleBackColor = True
        '
        'FiFase
        '
        Me.FiFase.AutoSize = True
        Me.FiFase.Checked = True
        Me.FiFase.Image = CType(resources.GetObject("FiFase.Image"), Drawing.Image)
        Me.FiFase.Location = New Drawing.Point(46, 36)
        Me.FiFase.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.FiFase.Name = "FiFase"
        Me.FiFase.Size = New Drawing.Size(75, 24)
        Me.FiFase.TabIndex = 0
        Me.FiFase.TabStop = True
        Me.FiFase.UseVisualStyleBackColor = True
        '
        'MODL003
        '
        Me.MODL003.AutoSize = True
        Me.MODL003.Location = New Drawing.Point(18, 506)
        Me.MODL003.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL003.Name = "MODL003"
        Me.MODL003.Size = New Drawing.Size(148, 20)
        Me.MODL003.TabIndex = 2
        Me.MODL003.Text = "Common_Selection"
        '
        'MODL004
        '
        Me.MODL004.AutoSize = True
        Me.MODL004.Location = New Drawing.Point(18, 538)
        Me.MODL004.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL004.Name = "MODL004"
        Me.MODL004.Size = New Drawing.Size(131, 20)
        Me.MODL004.TabIndex = 2
        Me.MODL004.Text = "Common_Cancel"
        '
        'MODL005
        '
        Me.MODL005.AutoSize = True
        Me.MODL005.Location = New Drawing.Point(18, 574)
        Me.MODL005.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL005.Name = "MODL005"
        Me.MODL005.Size = New Drawing.Size(87, 20)
        Me.MODL005.TabIndex = 2
        Me.MODL005.Text = "HolMinMax"
        '
        'MODL006
        '
        Me.MODL006.AutoSize = True
        Me.MODL006.Location = New Drawing.Point(189, 506)
        Me.MODL006.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL006.Name = "MODL006"
        Me.MODL006.Size = New Drawing.Size(51, 20)
        Me.MODL006.TabIndex = 2
        Me.MODL006.Text = "Fi slot"
        '
        'MODL007
        '
        Me.MODL007.AutoSize = True
        Me.MODL007.Location = New Drawing.Point(189, 538)
        Me.MODL007.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL007.Name = "MODL007"
        Me.MODL007.Size = New Drawing.Size(56, 20)
        Me.MODL007.TabIndex = 2
        Me.MODL007.Text = "Fi hole"
        '
        'MODL008
        '
        Me.MODL008.AutoSize = True
        Me.MODL008.Location = New Drawing.Point(189, 574)
        Me.MODL008.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL008.Name = "MODL008"
        Me.MODL008.Size = New Drawing.Size(88, 20)
        Me.MODL008.TabIndex = 2
        Me.MODL008.Text = "Fi counters"
        '
        'MODL009
        '
        Me.MODL009.AutoSize = True
        Me.MODL009.Location = New Drawing.Point(303, 506)
        Me.MODL009.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL009.Name = "MODL009"
        Me.MODL009.Size = New Drawing.Size(91, 20)
        Me.MODL009.TabIndex = 2
        Me.MODL009.Text = "Fi step hole"
        '
        'MODL010
        '
        Me.MODL010.AutoSize = True
        Me.MODL010.Location = New Drawing.Point(303, 538)
        Me.MODL010.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL010.Name = "MODL010"
        Me.MODL010.Size = New Drawing.Size(92, 20)
        Me.MODL010.TabIndex = 2
        Me.MODL010.Text = "Fi blink hole"
        '
        'MODL011
        '
        Me.MODL011.AutoSize = True
        Me.MODL011.Location = New Drawing.Point(303, 574)
        Me.MODL011.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL011.Name = "MODL011"
        Me.MODL011.Size = New Drawing.Size(124, 20)
        Me.MODL011.TabIndex = 2
        Me.MODL011.Text = "Fi threaded hole"
        '
        'MODL012
        '
        Me.MODL012.AutoSize = True
        Me.MODL012.Location = New Drawing.Point(402, 506)
        Me.MODL012.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL012.Name = "MODL012"
        Me.MODL012.Size = New Drawing.Size(50, 20)
        Me.MODL012.TabIndex = 2
        Me.MODL012.Text = "depth"
        '
        'MODL013
        '
        Me.MODL013.AutoSize = True
        Me.MODL013.Location = New Drawing.Point(402, 538)
        Me.MODL013.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL013.Name = "MODL013"
        Me.MODL013.Size = New Drawing.Size(82, 20)
        Me.MODL013.TabIndex = 2
        Me.MODL013.Text = "slot length"
        '
        'MODL014
        '
        Me.MODL014.AutoSize = True
        Me.MODL014.Location = New Drawing.Point(402, 574)
        Me.MODL014.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL014.Name = "MODL014"
        Me.MODL014.Size = New Drawing.Size(50, 20)
        Me.MODL014.TabIndex = 2
        Me.MODL014.Text = "depth"
        '
        'MODL015
        '
        Me.MODL015.AutoSize = True
        Me.MODL015.Location = New Drawing.Point(501, 506)
        Me.MODL015.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL015.Name = "MODL015"
        Me.MODL015.Size = New Drawing.Size(56, 20)
        Me.MODL015.TabIndex = 2
        Me.MODL015.Text = "Winkel"
        '
        'MODL016
        '
        Me.MODL016.AutoSize = True
        Me.MODL016.Location = New Drawing.Point(501, 538)
        Me.MODL016.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL016.Name = "MODL016"
        Me.MODL016.Size = New Drawing.Size(42, 20)
        Me.MODL016.TabIndex = 2
        Me.MODL016.Text = "axes"
        '
        'MODL017
        '
        Me.MODL017.AutoSize = True
        Me.MODL017.Location = New Drawing.Point(501, 574)
        Me.MODL017.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL017.Name = "MODL017"
        Me.MODL017.Size = New Drawing.Size(37, 20)
        Me.MODL017.TabIndex = 2
        Me.MODL017.Text = "turn"
        '
        'MODL018
        '
        Me.MODL018.AutoSize = True
        Me.MODL018.Location = New Drawing.Point(742, 574)
        Me.MODL018.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL018.Name = "MODL018"
        Me.MODL018.Size = New Drawing.Size(59, 20)
        Me.MODL018.TabIndex = 2
        Me.MODL018.Text = "resolve"
        '
        'MODL022
        '
        Me.MODL022.AutoSize = True
        Me.MODL022.Location = New Drawing.Point(594, 506)
        Me.MODL022.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL022.Name = "MODL022"
        Me.MODL022.Size = New Drawing.Size(59, 20)
        Me.MODL022.TabIndex = 2
        Me.MODL022.Text = "Radius"
        '
        'MODL023
        '
        Me.MODL023.AutoSize = True
        Me.MODL023.Location = New Drawing.Point(594, 538)
        Me.MODL023.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL023.Name = "MODL023"
        Me.MODL023.Size = New Drawing.Size(70, 20)
        Me.MODL023.TabIndex = 2
        Me.MODL023.Text = "Corner 1"
        '
        'MODL024
        '
        Me.MODL024.AutoSize = True
        Me.MODL024.Location = New Drawing.Point(594, 574)
        Me.MODL024.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODL024.Name = "MODL024"
        Me.MODL024.Size = New Drawing.Size(74, 20)
        Me.MODL024.TabIndex = 2
        Me.MODL024.Text = "Corner 1."
        '
        'MODH001
        '
        Me.AutoScaleDimensions = New Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New Drawing.Size(840, 489)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MODL018)
        Me.Controls.Add(Me.MODL024)
        Me.Controls.Add(Me.MODL023)
        Me.Controls.Add(Me.MODL022)
        Me.Controls.Add(Me.MODL017)
        Me.Controls.Add(Me.MODL016)
        Me.Controls.Add(Me.MODL014)
        Me.Controls.Add(Me.MODL013)
        Me.Controls.Add(Me.MODL011)
        Me.Controls.Add(Me.MODL015)
        Me.Controls.Add(Me.MODL010)
        Me.Controls.Add(Me.MODL012)
        Me.Controls.Add(Me.MODL008)
        Me.Controls.Add(Me.MODL009)
        Me.Controls.Add(Me.MODL007)
        Me.Controls.Add(Me.MODL006)
        Me.Controls.Add(Me.MODL005)
        Me.Controls.Add(Me.MODL004)
        Me.Controls.Add(Me.MODL003)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.Name = "MODH001"
        Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Bearbeitung_Dialog"
        Me.TabControl1.ResumeLayout(False)
        Me.MODT001.ResumeLayout(False)
        Me.MODT001.PerformLayout()
        Me.MODT002.ResumeLayout(False)
        Me.MODG003.ResumeLayout(False)
        Me.MODG003.PerformLayout()
        Me.MODG002.ResumeLayout(False)
        Me.MODG002.PerformLayout()
        Me.MODG001.ResumeLayout(False)
        Me.MODG001.PerformLayout()
        Me.MODT003.ResumeLayout(False)
        Me.MODG006.ResumeLayout(False)
        Me.MODG006.PerformLayout()
        Me.MODG005.ResumeLayout(False)
        Me.MODG005.PerformLayout()
        Me.MODG004.ResumeLayout(False)
        Me.MODG004.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
