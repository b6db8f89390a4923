Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class OBSH001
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
        Me.OBSB001 = New System.Windows.Forms.Button()
        Me.BereichsklasseID = New System.Windows.Forms.Label()
        Me.MaterialID = New System.Windows.Forms.Label()
        Me.SichtbarkeitsklasseID = New System.Windows.Forms.Label()
        Me.BauteilfamilieID = New System.Windows.Forms.Label()
        Me.DetailstilID = New System.Windows.Forms.Label()
        Me.ObjekttypeID = New System.Windows.Forms.Label()
        Me.Mainpart = New System.Windows.Forms.Label()
        Me.Subpart = New System.Windows.Forms.Label()
        Me.SinglePart = New System.Windows.Forms.Label()
        Me.MainpartwithoutSubparts = New System.Windows.Forms.Label()
        Me.OBST002 = New System.Windows.Forms.TabPage()
        Me.lbnStyleName = New System.Windows.Forms.Label()
        Me.OBSL015 = New System.Windows.Forms.Label()
        Me.StilNameSuche = New System.Windows.Forms.Button()
        Me.Material = New System.Windows.Forms.Label()
        Me.OBSL008 = New System.Windows.Forms.Label()
        Me.Gruppenstruktur = New System.Windows.Forms.Label()
        Me.OBSL012 = New System.Windows.Forms.Label()
        Me.MaterialSuche = New System.Windows.Forms.Button()
        Me.BauteilfamilieSuche = New System.Windows.Forms.Button()
        Me.OBSL011 = New System.Windows.Forms.Label()
        Me.OBSL014 = New System.Windows.Forms.Label()
        Me.SichtbarkeitsklasseSuche = New System.Windows.Forms.Button()
        Me.Objekttype = New System.Windows.Forms.Label()
        Me.OBSL009 = New System.Windows.Forms.Label()
        Me.ObjekttypeSuche = New System.Windows.Forms.Button()
        Me.DetailstilSuche = New System.Windows.Forms.Button()
        Me.Bauteilfamilie = New System.Windows.Forms.Label()
        Me.Detailstil = New System.Windows.Forms.Label()
        Me.Bereichsklasse = New System.Windows.Forms.Label()
        Me.Sichtbarkeitsklasse = New System.Windows.Forms.Label()
        Me.OBSL010 = New System.Windows.Forms.Label()
        Me.OBSL013 = New System.Windows.Forms.Label()
        Me.BereichsklasseSuche = New System.Windows.Forms.Button()
        Me.GruppenstrukturSuche = New System.Windows.Forms.Button()
        Me.OBST001 = New System.Windows.Forms.TabPage()
        Me.Bauteilname = New System.Windows.Forms.Label()
        Me.OBSL001 = New System.Windows.Forms.Label()
        Me.BauteilnameSuche = New System.Windows.Forms.Button()
        Me.OBSL007 = New System.Windows.Forms.Label()
        Me.OBSL002 = New System.Windows.Forms.Label()
        Me.OrigPostionsnum = New System.Windows.Forms.Label()
        Me.PosNum = New System.Windows.Forms.Label()
        Me.VersandnumSuche = New System.Windows.Forms.Button()
        Me.ArtikelnumSuche = New System.Windows.Forms.Button()
        Me.OBSL006 = New System.Windows.Forms.Label()
        Me.OBSL003 = New System.Windows.Forms.Label()
        Me.Bemerkung1 = New System.Windows.Forms.Label()
        Me.Bemerkung2Suche = New System.Windows.Forms.Button()
        Me.PosNumSuche = New System.Windows.Forms.Button()
        Me.OrigPostionsnumSuche = New System.Windows.Forms.Button()
        Me.Artikelnum = New System.Windows.Forms.Label()
        Me.OBSL005 = New System.Windows.Forms.Label()
        Me.OBSL004 = New System.Windows.Forms.Label()
        Me.Bemerkung2 = New System.Windows.Forms.Label()
        Me.Bemerkung1Suche = New System.Windows.Forms.Button()
        Me.Versandnummer = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.OBST002.SuspendLayout()
        Me.OBST001.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OBSB001
        '
        Me.OBSB001.Location = New System.Drawing.Point(19, 390)
        Me.OBSB001.Margin = New System.Windows.Forms.Padding(4)
        Me.OBSB001.Name = "OBSB001"
        Me.OBSB001.Size = New System.Drawing.Size(100, 36)
        Me.OBSB001.TabIndex = 0
        Me.OBSB001.Text = "Abbrechen"
        Me.OBSB001.UseVisualStyleBackColor = True
        '
        'BereichsklasseID
        '
        Me.BereichsklasseID.AutoSize = True
        Me.BereichsklasseID.Location = New System.Drawing.Point(266, 449)
        Me.BereichsklasseID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BereichsklasseID.Name = "BereichsklasseID"
        Me.BereichsklasseID.Size = New System.Drawing.Size(116, 17)
        Me.BereichsklasseID.TabIndex = 6
        Me.BereichsklasseID.Text = "BereichsklasseID"
        '
        'MaterialID
        '
        Me.MaterialID.AutoSize = True
        Me.MaterialID.Location = New System.Drawing.Point(171, 449)
        Me.MaterialID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MaterialID.Name = "MaterialID"
        Me.MaterialID.Size = New System.Drawing.Size(71, 17)
        Me.MaterialID.TabIndex = 6
        Me.MaterialID.Text = "MaterialID"
        '
        'SichtbarkeitsklasseID
        '
        Me.SichtbarkeitsklasseID.AutoSize = True
        Me.SichtbarkeitsklasseID.Location = New System.Drawing.Point(171, 469)
        Me.SichtbarkeitsklasseID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SichtbarkeitsklasseID.Name = "SichtbarkeitsklasseID"
        Me.SichtbarkeitsklasseID.Size = New System.Drawing.Size(142, 17)
        Me.SichtbarkeitsklasseID.TabIndex = 6
        Me.SichtbarkeitsklasseID.Text = "SichtbarkeitsklasseID"
        '
        'BauteilfamilieID
        '
        Me.BauteilfamilieID.AutoSize = True
        Me.BauteilfamilieID.Location = New System.Drawing.Point(266, 469)
        Me.BauteilfamilieID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BauteilfamilieID.Name = "BauteilfamilieID"
        Me.BauteilfamilieID.Size = New System.Drawing.Size(104, 17)
        Me.BauteilfamilieID.TabIndex = 6
        Me.BauteilfamilieID.Text = "BauteilfamilieID"
        '
        'DetailstilID
        '
        Me.DetailstilID.AutoSize = True
        Me.DetailstilID.Location = New System.Drawing.Point(356, 449)
        Me.DetailstilID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DetailstilID.Name = "DetailstilID"
        Me.DetailstilID.Size = New System.Drawing.Size(74, 17)
        Me.DetailstilID.TabIndex = 6
        Me.DetailstilID.Text = "DetailstilID"
        '
        'ObjekttypeID
        '
        Me.ObjekttypeID.AutoSize = True
        Me.ObjekttypeID.Location = New System.Drawing.Point(356, 469)
        Me.ObjekttypeID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ObjekttypeID.Name = "ObjekttypeID"
        Me.ObjekttypeID.Size = New System.Drawing.Size(89, 17)
        Me.ObjekttypeID.TabIndex = 6
        Me.ObjekttypeID.Text = "ObjekttypeID"
        '
        'Mainpart
        '
        Me.Mainpart.AutoSize = True
        Me.Mainpart.Location = New System.Drawing.Point(180, 501)
        Me.Mainpart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Mainpart.Name = "Mainpart"
        Me.Mainpart.Size = New System.Drawing.Size(51, 17)
        Me.Mainpart.TabIndex = 8
        Me.Mainpart.Text = "Label1"
        '
        'Subpart
        '
        Me.Subpart.AutoSize = True
        Me.Subpart.Location = New System.Drawing.Point(180, 530)
        Me.Subpart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Subpart.Name = "Subpart"
        Me.Subpart.Size = New System.Drawing.Size(51, 17)
        Me.Subpart.TabIndex = 8
        Me.Subpart.Text = "Label1"
        '
        'SinglePart
        '
        Me.SinglePart.AutoSize = True
        Me.SinglePart.Location = New System.Drawing.Point(180, 559)
        Me.SinglePart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SinglePart.Name = "SinglePart"
        Me.SinglePart.Size = New System.Drawing.Size(51, 17)
        Me.SinglePart.TabIndex = 8
        Me.SinglePart.Text = "Label1"
        '
        'MainpartwithoutSubparts
        '
        Me.MainpartwithoutSubparts.AutoSize = True
        Me.MainpartwithoutSubparts.Location = New System.Drawing.Point(259, 501)
        Me.MainpartwithoutSubparts.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MainpartwithoutSubparts.Name = "MainpartwithoutSubparts"
        Me.MainpartwithoutSubparts.Size = New System.Drawing.Size(51, 17)
        Me.MainpartwithoutSubparts.TabIndex = 9
        Me.MainpartwithoutSubparts.Text = "Label1"
        '
        'OBST002
        '
        Me.OBST002.Controls.Add(Me.lbnStyleName)
        Me.OBST002.Controls.Add(Me.OBSL015)
        Me.OBST002.Controls.Add(Me.StilNameSuche)
        Me.OBST002.Controls.Add(Me.Material)
        Me.OBST002.Controls.Add(Me.OBSL008)
        Me.OBST002.Controls.Add(Me.Gruppenstruktur)
        Me.OBST002.Controls.Add(Me.OBSL012)
        Me.OBST002.Controls.Add(Me.MaterialSuche)
        Me.OBST002.Controls.Add(Me.BauteilfamilieSuche)
        Me.OBST002.Controls.Add(Me.OBSL011)
        Me.OBST002.Controls.Add(Me.OBSL014)
        Me.OBST002.Controls.Add(Me.SichtbarkeitsklasseSuche)
        Me.OBST002.Controls.Add(Me.Objekttype)
        Me.OBST002.Controls.Add(Me.OBSL009)
        Me.OBST002.Controls.Add(Me.ObjekttypeSuche)
        Me.OBST002.Controls.Add(Me.DetailstilSuche)
        Me.OBST002.Controls.Add(Me.Bauteilfamilie)
        Me.OBST002.Controls.Add(Me.Detailstil)
        Me.OBST002.Controls.Add(Me.Bereichsklasse)
        Me.OBST002.Controls.Add(Me.Sichtbarkeitsklasse)
        Me.OBST002.Controls.Add(Me.OBSL010)
        Me.OBST002.Controls.Add(Me.OBSL013)
        Me.OBST002.Controls.Add(Me.BereichsklasseSuche)
        Me.OBST002.Controls.Add(Me.GruppenstrukturSuche)
        Me.OBST002.Location = New System.Drawing.Point(4, 25)
        Me.OBST002.Margin = New System.Windows.Forms.Padding(4)
        Me.OBST002.Name = "OBST002"
        Me.OBST002.Padding = New System.Windows.Forms.Padding(4)
        Me.OBST002.Size = New System.Drawing.Size(513, 344)
        Me.OBST002.TabIndex = 1
        Me.OBST002.Text = "Zuweisungen"
        Me.OBST002.UseVisualStyleBackColor = True
        '
        'lbnStyleName
        '
        Me.lbnStyleName.Location = New System.Drawing.Point(161, 297)
        Me.lbnStyleName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbnStyleName.Name = "lbnStyleName"
        Me.lbnStyleName.Size = New System.Drawing.Size(251, 20)
        Me.lbnStyleName.TabIndex = 8
        Me.lbnStyleName.Text = "styleName"
        '
        'OBSL015
        '
        Me.OBSL015.AutoSize = True
        Me.OBSL015.Location = New System.Drawing.Point(32, 297)
        Me.OBSL015.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL015.Name = "OBSL015"
        Me.OBSL015.Size = New System.Drawing.Size(62, 17)
        Me.OBSL015.TabIndex = 7
        Me.OBSL015.Text = "Stilname"
        '
        'StilNameSuche
        '
        Me.StilNameSuche.Location = New System.Drawing.Point(421, 288)
        Me.StilNameSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.StilNameSuche.Name = "StilNameSuche"
        Me.StilNameSuche.Size = New System.Drawing.Size(56, 30)
        Me.StilNameSuche.TabIndex = 9
        Me.StilNameSuche.Text = "-->"
        Me.StilNameSuche.UseVisualStyleBackColor = True
        '
        'Material
        '
        Me.Material.Location = New System.Drawing.Point(161, 30)
        Me.Material.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Material.Name = "Material"
        Me.Material.Size = New System.Drawing.Size(251, 20)
        Me.Material.TabIndex = 2
        Me.Material.Text = "Material"
        '
        'OBSL008
        '
        Me.OBSL008.AutoSize = True
        Me.OBSL008.Location = New System.Drawing.Point(29, 30)
        Me.OBSL008.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL008.Name = "OBSL008"
        Me.OBSL008.Size = New System.Drawing.Size(58, 17)
        Me.OBSL008.TabIndex = 1
        Me.OBSL008.Text = "Material"
        '
        'Gruppenstruktur
        '
        Me.Gruppenstruktur.Location = New System.Drawing.Point(161, 255)
        Me.Gruppenstruktur.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Gruppenstruktur.Name = "Gruppenstruktur"
        Me.Gruppenstruktur.Size = New System.Drawing.Size(251, 20)
        Me.Gruppenstruktur.TabIndex = 2
        Me.Gruppenstruktur.Text = "Gruppenstruktur"
        '
        'OBSL012
        '
        Me.OBSL012.AutoSize = True
        Me.OBSL012.Location = New System.Drawing.Point(29, 180)
        Me.OBSL012.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL012.Name = "OBSL012"
        Me.OBSL012.Size = New System.Drawing.Size(61, 17)
        Me.OBSL012.TabIndex = 1
        Me.OBSL012.Text = "Detailstil"
        '
        'MaterialSuche
        '
        Me.MaterialSuche.Location = New System.Drawing.Point(421, 21)
        Me.MaterialSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.MaterialSuche.Name = "MaterialSuche"
        Me.MaterialSuche.Size = New System.Drawing.Size(56, 30)
        Me.MaterialSuche.TabIndex = 3
        Me.MaterialSuche.Text = "-->"
        Me.MaterialSuche.UseVisualStyleBackColor = True
        '
        'BauteilfamilieSuche
        '
        Me.BauteilfamilieSuche.Location = New System.Drawing.Point(421, 135)
        Me.BauteilfamilieSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.BauteilfamilieSuche.Name = "BauteilfamilieSuche"
        Me.BauteilfamilieSuche.Size = New System.Drawing.Size(56, 30)
        Me.BauteilfamilieSuche.TabIndex = 3
        Me.BauteilfamilieSuche.Text = "-->"
        Me.BauteilfamilieSuche.UseVisualStyleBackColor = True
        '
        'OBSL011
        '
        Me.OBSL011.AutoSize = True
        Me.OBSL011.Location = New System.Drawing.Point(29, 141)
        Me.OBSL011.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL011.Name = "OBSL011"
        Me.OBSL011.Size = New System.Drawing.Size(91, 17)
        Me.OBSL011.TabIndex = 1
        Me.OBSL011.Text = "Bauteilfamilie"
        '
        'OBSL014
        '
        Me.OBSL014.AutoSize = True
        Me.OBSL014.Location = New System.Drawing.Point(29, 255)
        Me.OBSL014.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL014.Name = "OBSL014"
        Me.OBSL014.Size = New System.Drawing.Size(112, 17)
        Me.OBSL014.TabIndex = 1
        Me.OBSL014.Text = "Gruppenstruktur"
        '
        'SichtbarkeitsklasseSuche
        '
        Me.SichtbarkeitsklasseSuche.Location = New System.Drawing.Point(421, 60)
        Me.SichtbarkeitsklasseSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.SichtbarkeitsklasseSuche.Name = "SichtbarkeitsklasseSuche"
        Me.SichtbarkeitsklasseSuche.Size = New System.Drawing.Size(56, 30)
        Me.SichtbarkeitsklasseSuche.TabIndex = 3
        Me.SichtbarkeitsklasseSuche.Text = "-->"
        Me.SichtbarkeitsklasseSuche.UseVisualStyleBackColor = True
        '
        'Objekttype
        '
        Me.Objekttype.Location = New System.Drawing.Point(161, 219)
        Me.Objekttype.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Objekttype.Name = "Objekttype"
        Me.Objekttype.Size = New System.Drawing.Size(251, 20)
        Me.Objekttype.TabIndex = 2
        Me.Objekttype.Text = "Objekttype"
        '
        'OBSL009
        '
        Me.OBSL009.AutoSize = True
        Me.OBSL009.Location = New System.Drawing.Point(29, 69)
        Me.OBSL009.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL009.Name = "OBSL009"
        Me.OBSL009.Size = New System.Drawing.Size(129, 17)
        Me.OBSL009.TabIndex = 1
        Me.OBSL009.Text = "Sichtbarkeitsklasse"
        '
        'ObjekttypeSuche
        '
        Me.ObjekttypeSuche.Location = New System.Drawing.Point(421, 210)
        Me.ObjekttypeSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.ObjekttypeSuche.Name = "ObjekttypeSuche"
        Me.ObjekttypeSuche.Size = New System.Drawing.Size(56, 30)
        Me.ObjekttypeSuche.TabIndex = 3
        Me.ObjekttypeSuche.Text = "-->"
        Me.ObjekttypeSuche.UseVisualStyleBackColor = True
        '
        'DetailstilSuche
        '
        Me.DetailstilSuche.Location = New System.Drawing.Point(421, 171)
        Me.DetailstilSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailstilSuche.Name = "DetailstilSuche"
        Me.DetailstilSuche.Size = New System.Drawing.Size(56, 30)
        Me.DetailstilSuche.TabIndex = 3
        Me.DetailstilSuche.Text = "-->"
        Me.DetailstilSuche.UseVisualStyleBackColor = True
        '
        'Bauteilfamilie
        '
        Me.Bauteilfamilie.Location = New System.Drawing.Point(161, 141)
        Me.Bauteilfamilie.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Bauteilfamilie.Name = "Bauteilfamilie"
        Me.Bauteilfamilie.Size = New System.Drawing.Size(251, 20)
        Me.Bauteilfamilie.TabIndex = 2
        Me.Bauteilfamilie.Text = "Bauteilfamilie"
        '
        'Detailstil
        '
        Me.Detailstil.Location = New System.Drawing.Point(161, 180)
        Me.Detailstil.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Detailstil.Name = "Detailstil"
        Me.Detailstil.Size = New System.Drawing.Size(251, 20)
        Me.Detailstil.TabIndex = 2
        Me.Detailstil.Text = "Detailstil"
        '
        'Bereichsklasse
        '
        Me.Bereichsklasse.Location = New System.Drawing.Point(161, 105)
        Me.Bereichsklasse.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Bereichsklasse.Name = "Bereichsklasse"
        Me.Bereichsklasse.Size = New System.Drawing.Size(251, 20)
        Me.Bereichsklasse.TabIndex = 2
        Me.Bereichsklasse.Text = "Bereichsklasse"
        '
        'Sichtbarkeitsklasse
        '
        Me.Sichtbarkeitsklasse.Location = New System.Drawing.Point(161, 69)
        Me.Sichtbarkeitsklasse.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Sichtbarkeitsklasse.Name = "Sichtbarkeitsklasse"
        Me.Sichtbarkeitsklasse.Size = New System.Drawing.Size(251, 20)
        Me.Sichtbarkeitsklasse.TabIndex = 2
        Me.Sichtbarkeitsklasse.Text = "Sichtbarkeitsklasse"
        '
        'OBSL010
        '
        Me.OBSL010.AutoSize = True
        Me.OBSL010.Location = New System.Drawing.Point(29, 105)
        Me.OBSL010.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL010.Name = "OBSL010"
        Me.OBSL010.Size = New System.Drawing.Size(103, 17)
        Me.OBSL010.TabIndex = 1
        Me.OBSL010.Text = "Bereichsklasse"
        '
        'OBSL013
        '
        Me.OBSL013.AutoSize = True
        Me.OBSL013.Location = New System.Drawing.Point(29, 219)
        Me.OBSL013.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL013.Name = "OBSL013"
        Me.OBSL013.Size = New System.Drawing.Size(76, 17)
        Me.OBSL013.TabIndex = 1
        Me.OBSL013.Text = "Objekttype"
        '
        'BereichsklasseSuche
        '
        Me.BereichsklasseSuche.Location = New System.Drawing.Point(421, 99)
        Me.BereichsklasseSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.BereichsklasseSuche.Name = "BereichsklasseSuche"
        Me.BereichsklasseSuche.Size = New System.Drawing.Size(56, 30)
        Me.BereichsklasseSuche.TabIndex = 3
        Me.BereichsklasseSuche.Text = "-->"
        Me.BereichsklasseSuche.UseVisualStyleBackColor = True
        '
        'GruppenstrukturSuche
        '
        Me.GruppenstrukturSuche.Location = New System.Drawing.Point(421, 249)
        Me.GruppenstrukturSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.GruppenstrukturSuche.Name = "GruppenstrukturSuche"
        Me.GruppenstrukturSuche.Size = New System.Drawing.Size(56, 30)
        Me.GruppenstrukturSuche.TabIndex = 3
        Me.GruppenstrukturSuche.Text = "-->"
        Me.GruppenstrukturSuche.UseVisualStyleBackColor = True
        '
        'OBST001
        '
        Me.OBST001.Controls.Add(Me.Bauteilname)
        Me.OBST001.Controls.Add(Me.OBSL001)
        Me.OBST001.Controls.Add(Me.BauteilnameSuche)
        Me.OBST001.Controls.Add(Me.OBSL007)
        Me.OBST001.Controls.Add(Me.OBSL002)
        Me.OBST001.Controls.Add(Me.OrigPostionsnum)
        Me.OBST001.Controls.Add(Me.PosNum)
        Me.OBST001.Controls.Add(Me.VersandnumSuche)
        Me.OBST001.Controls.Add(Me.ArtikelnumSuche)
        Me.OBST001.Controls.Add(Me.OBSL006)
        Me.OBST001.Controls.Add(Me.OBSL003)
        Me.OBST001.Controls.Add(Me.Bemerkung1)
        Me.OBST001.Controls.Add(Me.Bemerkung2Suche)
        Me.OBST001.Controls.Add(Me.PosNumSuche)
        Me.OBST001.Controls.Add(Me.OrigPostionsnumSuche)
        Me.OBST001.Controls.Add(Me.Artikelnum)
        Me.OBST001.Controls.Add(Me.OBSL005)
        Me.OBST001.Controls.Add(Me.OBSL004)
        Me.OBST001.Controls.Add(Me.Bemerkung2)
        Me.OBST001.Controls.Add(Me.Bemerkung1Suche)
        Me.OBST001.Controls.Add(Me.Versandnummer)
        Me.OBST001.Location = New System.Drawing.Point(4, 25)
        Me.OBST001.Margin = New System.Windows.Forms.Padding(4)
        Me.OBST001.Name = "OBST001"
        Me.OBST001.Padding = New System.Windows.Forms.Padding(4)
        Me.OBST001.Size = New System.Drawing.Size(513, 344)
        Me.OBST001.TabIndex = 0
        Me.OBST001.Text = "Daten"
        Me.OBST001.UseVisualStyleBackColor = True
        '
        'Bauteilname
        '
        Me.Bauteilname.Location = New System.Drawing.Point(160, 30)
        Me.Bauteilname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Bauteilname.Name = "Bauteilname"
        Me.Bauteilname.Size = New System.Drawing.Size(241, 20)
        Me.Bauteilname.TabIndex = 2
        Me.Bauteilname.Text = "Bauteilname"
        '
        'OBSL001
        '
        Me.OBSL001.AutoSize = True
        Me.OBSL001.Location = New System.Drawing.Point(26, 30)
        Me.OBSL001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL001.Name = "OBSL001"
        Me.OBSL001.Size = New System.Drawing.Size(86, 17)
        Me.OBSL001.TabIndex = 1
        Me.OBSL001.Text = "Bauteilname"
        '
        'BauteilnameSuche
        '
        Me.BauteilnameSuche.Location = New System.Drawing.Point(424, 21)
        Me.BauteilnameSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.BauteilnameSuche.Name = "BauteilnameSuche"
        Me.BauteilnameSuche.Size = New System.Drawing.Size(56, 30)
        Me.BauteilnameSuche.TabIndex = 3
        Me.BauteilnameSuche.Text = "-->"
        Me.BauteilnameSuche.UseVisualStyleBackColor = True
        '
        'OBSL007
        '
        Me.OBSL007.AutoSize = True
        Me.OBSL007.Location = New System.Drawing.Point(26, 255)
        Me.OBSL007.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL007.Name = "OBSL007"
        Me.OBSL007.Size = New System.Drawing.Size(98, 17)
        Me.OBSL007.TabIndex = 1
        Me.OBSL007.Text = "Artikelnummer"
        '
        'OBSL002
        '
        Me.OBSL002.AutoSize = True
        Me.OBSL002.Location = New System.Drawing.Point(26, 69)
        Me.OBSL002.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL002.Name = "OBSL002"
        Me.OBSL002.Size = New System.Drawing.Size(116, 17)
        Me.OBSL002.TabIndex = 1
        Me.OBSL002.Text = "Positionsnummer"
        '
        'OrigPostionsnum
        '
        Me.OrigPostionsnum.Location = New System.Drawing.Point(160, 141)
        Me.OrigPostionsnum.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OrigPostionsnum.Name = "OrigPostionsnum"
        Me.OrigPostionsnum.Size = New System.Drawing.Size(241, 20)
        Me.OrigPostionsnum.TabIndex = 2
        Me.OrigPostionsnum.Text = "OrigPostionsnum"
        '
        'PosNum
        '
        Me.PosNum.Location = New System.Drawing.Point(160, 69)
        Me.PosNum.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PosNum.Name = "PosNum"
        Me.PosNum.Size = New System.Drawing.Size(241, 20)
        Me.PosNum.TabIndex = 2
        Me.PosNum.Text = "Positionsnummer"
        '
        'VersandnumSuche
        '
        Me.VersandnumSuche.Location = New System.Drawing.Point(424, 99)
        Me.VersandnumSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.VersandnumSuche.Name = "VersandnumSuche"
        Me.VersandnumSuche.Size = New System.Drawing.Size(56, 30)
        Me.VersandnumSuche.TabIndex = 3
        Me.VersandnumSuche.Text = "-->"
        Me.VersandnumSuche.UseVisualStyleBackColor = True
        '
        'ArtikelnumSuche
        '
        Me.ArtikelnumSuche.Location = New System.Drawing.Point(424, 249)
        Me.ArtikelnumSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.ArtikelnumSuche.Name = "ArtikelnumSuche"
        Me.ArtikelnumSuche.Size = New System.Drawing.Size(56, 30)
        Me.ArtikelnumSuche.TabIndex = 3
        Me.ArtikelnumSuche.Text = "-->"
        Me.ArtikelnumSuche.UseVisualStyleBackColor = True
        '
        'OBSL006
        '
        Me.OBSL006.AutoSize = True
        Me.OBSL006.Location = New System.Drawing.Point(26, 219)
        Me.OBSL006.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL006.Name = "OBSL006"
        Me.OBSL006.Size = New System.Drawing.Size(92, 17)
        Me.OBSL006.TabIndex = 1
        Me.OBSL006.Text = "Bemerkung 2"
        '
        'OBSL003
        '
        Me.OBSL003.AutoSize = True
        Me.OBSL003.Location = New System.Drawing.Point(26, 105)
        Me.OBSL003.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL003.Name = "OBSL003"
        Me.OBSL003.Size = New System.Drawing.Size(112, 17)
        Me.OBSL003.TabIndex = 1
        Me.OBSL003.Text = "Versandnummer"
        '
        'Bemerkung1
        '
        Me.Bemerkung1.Location = New System.Drawing.Point(160, 180)
        Me.Bemerkung1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Bemerkung1.Name = "Bemerkung1"
        Me.Bemerkung1.Size = New System.Drawing.Size(241, 20)
        Me.Bemerkung1.TabIndex = 2
        Me.Bemerkung1.Text = "Bemerkung 1"
        '
        'Bemerkung2Suche
        '
        Me.Bemerkung2Suche.Location = New System.Drawing.Point(424, 210)
        Me.Bemerkung2Suche.Margin = New System.Windows.Forms.Padding(4)
        Me.Bemerkung2Suche.Name = "Bemerkung2Suche"
        Me.Bemerkung2Suche.Size = New System.Drawing.Size(56, 30)
        Me.Bemerkung2Suche.TabIndex = 3
        Me.Bemerkung2Suche.Text = "-->"
        Me.Bemerkung2Suche.UseVisualStyleBackColor = True
        '
        'PosNumSuche
        '
        Me.PosNumSuche.Location = New System.Drawing.Point(424, 60)
        Me.PosNumSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.PosNumSuche.Name = "PosNumSuche"
        Me.PosNumSuche.Size = New System.Drawing.Size(56, 30)
        Me.PosNumSuche.TabIndex = 3
        Me.PosNumSuche.Text = "-->"
        Me.PosNumSuche.UseVisualStyleBackColor = True
        '
        'OrigPostionsnumSuche
        '
        Me.OrigPostionsnumSuche.Location = New System.Drawing.Point(424, 135)
        Me.OrigPostionsnumSuche.Margin = New System.Windows.Forms.Padding(4)
        Me.OrigPostionsnumSuche.Name = "OrigPostionsnumSuche"
        Me.OrigPostionsnumSuche.Size = New System.Drawing.Size(56, 30)
        Me.OrigPostionsnumSuche.TabIndex = 3
        Me.OrigPostionsnumSuche.Text = "-->"
        Me.OrigPostionsnumSuche.UseVisualStyleBackColor = True
        '
        'Artikelnum
        '
        Me.Artikelnum.Location = New System.Drawing.Point(160, 255)
        Me.Artikelnum.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Artikelnum.Name = "Artikelnum"
        Me.Artikelnum.Size = New System.Drawing.Size(241, 20)
        Me.Artikelnum.TabIndex = 2
        Me.Artikelnum.Text = "Artikelnummer"
        '
        'OBSL005
        '
        Me.OBSL005.AutoSize = True
        Me.OBSL005.Location = New System.Drawing.Point(26, 180)
        Me.OBSL005.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL005.Name = "OBSL005"
        Me.OBSL005.Size = New System.Drawing.Size(92, 17)
        Me.OBSL005.TabIndex = 1
        Me.OBSL005.Text = "Bemerkung 1"
        '
        'OBSL004
        '
        Me.OBSL004.AutoSize = True
        Me.OBSL004.Location = New System.Drawing.Point(26, 141)
        Me.OBSL004.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OBSL004.Name = "OBSL004"
        Me.OBSL004.Size = New System.Drawing.Size(119, 17)
        Me.OBSL004.TabIndex = 1
        Me.OBSL004.Text = "OrigPositionsnum"
        '
        'Bemerkung2
        '
        Me.Bemerkung2.Location = New System.Drawing.Point(160, 219)
        Me.Bemerkung2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Bemerkung2.Name = "Bemerkung2"
        Me.Bemerkung2.Size = New System.Drawing.Size(241, 20)
        Me.Bemerkung2.TabIndex = 2
        Me.Bemerkung2.Text = "Bemerkung 2"
        '
        'Bemerkung1Suche
        '
        Me.Bemerkung1Suche.Location = New System.Drawing.Point(424, 171)
        Me.Bemerkung1Suche.Margin = New System.Windows.Forms.Padding(4)
        Me.Bemerkung1Suche.Name = "Bemerkung1Suche"
        Me.Bemerkung1Suche.Size = New System.Drawing.Size(56, 30)
        Me.Bemerkung1Suche.TabIndex = 3
        Me.Bemerkung1Suche.Text = "-->"
        Me.Bemerkung1Suche.UseVisualStyleBackColor = True
        '
        'Versandnummer
        '
        Me.Versandnummer.Location = New System.Drawing.Point(160, 105)
        Me.Versandnummer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Versandnummer.Name = "Versandnummer"
        Me.Versandnummer.Size = New System.Drawing.Size(241, 20)
        Me.Versandnummer.TabIndex = 2
        Me.Versandnummer.Text = "Versandnummer"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.OBST001)
        Me.TabControl1.Controls.Add(Me.OBST002)
        Me.TabControl1.Location = New System.Drawing.Point(10, 9)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(521, 373)
        Me.TabControl1.TabIndex = 7
        '
        'OBSH001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(539, 586)
        Me.Controls.Add(Me.MainpartwithoutSubparts)
        Me.Controls.Add(Me.SinglePart)
        Me.Controls.Add(Me.Subpart)
        Me.Controls.Add(Me.Mainpart)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.SichtbarkeitsklasseID)
        Me.Controls.Add(Me.MaterialID)
        Me.Controls.Add(Me.ObjekttypeID)
        Me.Controls.Add(Me.BauteilfamilieID)
        Me.Controls.Add(Me.DetailstilID)
        Me.Controls.Add(Me.BereichsklasseID)
        Me.Controls.Add(Me.OBSB001)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "OBSH001"
        Me.Text = "Objektbasierte Suche"
        Me.OBST002.ResumeLayout(False)
        Me.OBST002.PerformLayout()
        Me.OBST001.ResumeLayout(False)
        Me.OBST001.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OBSB001 As Button
    Friend WithEvents BereichsklasseID As Label
    Friend WithEvents MaterialID As Label
    Friend WithEvents SichtbarkeitsklasseID As Label
    Friend WithEvents BauteilfamilieID As Label
    Friend WithEvents DetailstilID As Label
    Friend WithEvents ObjekttypeID As Label
    Friend WithEvents Mainpart As Label
    Friend WithEvents Subpart As Label
    Friend WithEvents SinglePart As Label
    Friend WithEvents MainpartwithoutSubparts As Label
    Friend WithEvents OBST002 As TabPage
    Friend WithEvents lbnStyleName As Label
    Friend WithEvents OBSL015 As Label
    Friend WithEvents StilNameSuche As Button
    Friend WithEvents Material As Label
    Friend WithEvents OBSL008 As Label
    Friend WithEvents Gruppenstruktur As Label
    Friend WithEvents OBSL012 As Label
    Friend WithEvents MaterialSuche As Button
    Friend WithEvents BauteilfamilieSuche As Button
    Friend WithEvents OBSL011 As Label
    Friend WithEvents OBSL014 As Label
    Friend WithEvents SichtbarkeitsklasseSuche As Button
    Friend WithEvents Objekttype As Label
    Friend WithEvents OBSL009 As Label
    Friend WithEvents ObjekttypeSuche As Button
    Friend WithEvents DetailstilSuche As Button
    Friend WithEvents Bauteilfamilie As Label
    Friend WithEvents Detailstil As Label
    Friend WithEvents Bereichsklasse As Label
    Friend WithEvents Sichtbarkeitsklasse As Label
    Friend WithEvents OBSL010 As Label
    Friend WithEvents OBSL013 As Label
    Friend WithEvents BereichsklasseSuche As Button
    Friend WithEvents GruppenstrukturSuche As Button
    Friend WithEvents OBST001 As TabPage
    Friend WithEvents Bauteilname As Label
    Friend WithEvents OBSL001 As Label
    Friend WithEvents BauteilnameSuche As Button
    Friend WithEvents OBSL007 As Label
    Friend WithEvents OBSL002 As Label
    Friend WithEvents OrigPostionsnum As Label
    Friend WithEvents PosNum As Label
    Friend WithEvents VersandnumSuche As Button
    Friend WithEvents ArtikelnumSuche As Button
    Friend WithEvents OBSL006 As Label
    Friend WithEvents OBSL003 As Label
    Friend WithEvents Bemerkung1 As Label
    Friend WithEvents Bemerkung2Suche As Button
    Friend WithEvents PosNumSuche As Button
    Friend WithEvents OrigPostionsnumSuche As Button
    Friend WithEvents Artikelnum As Label
    Friend WithEvents OBSL005 As Label
    Friend WithEvents OBSL004 As Label
    Friend WithEvents Bemerkung2 As Label
    Friend WithEvents Bemerkung1Suche As Button
    Friend WithEvents Versandnummer As Label
    Friend WithEvents TabControl1 As TabControl
End Class
End Namespace
