Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GRDH001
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
        Me.GRDB002 = New System.Windows.Forms.Button()
        Me.GRDB001 = New System.Windows.Forms.Button()
        Me.GRDB003 = New System.Windows.Forms.Button()
        Me.GRDG001 = New System.Windows.Forms.GroupBox()
        Me.GRDB004 = New System.Windows.Forms.Button()
        Me.GRD_TotalCount = New System.Windows.Forms.TextBox()
        Me.GRDL011 = New System.Windows.Forms.Label()
        Me.GRD_PartCount = New System.Windows.Forms.TextBox()
        Me.GRDL010 = New System.Windows.Forms.Label()
        Me.GRD_Weight = New System.Windows.Forms.TextBox()
        Me.GRDL009 = New System.Windows.Forms.Label()
        Me.GRD_Dim = New System.Windows.Forms.TextBox()
        Me.GRDL008 = New System.Windows.Forms.Label()
        Me.GRD_ItemNum = New System.Windows.Forms.TextBox()
        Me.GRDL007 = New System.Windows.Forms.Label()
        Me.GRD_OrigPosNum = New System.Windows.Forms.TextBox()
        Me.GRDL006 = New System.Windows.Forms.Label()
        Me.GRD_ShipNum = New System.Windows.Forms.TextBox()
        Me.GRDL005 = New System.Windows.Forms.Label()
        Me.GRD_PosNum = New System.Windows.Forms.TextBox()
        Me.GRDL001 = New System.Windows.Forms.Label()
        Me.GRD_Note2 = New System.Windows.Forms.TextBox()
        Me.GRDL004 = New System.Windows.Forms.Label()
        Me.GRD_Note1 = New System.Windows.Forms.TextBox()
        Me.GRDL003 = New System.Windows.Forms.Label()
        Me.GRD_Name = New System.Windows.Forms.TextBox()
        Me.GRDL002 = New System.Windows.Forms.Label()
        Me.GroupCount = New System.Windows.Forms.Label()
        Me.GRD_ID = New System.Windows.Forms.Label()
        Me.GRDL012 = New System.Windows.Forms.Label()
        Me.GRDL013 = New System.Windows.Forms.Label()
        Me.GRDG003 = New System.Windows.Forms.GroupBox()
        Me.GRDG002 = New System.Windows.Forms.GroupBox()
        Me.GRDR002 = New System.Windows.Forms.RadioButton()
        Me.GRDR001 = New System.Windows.Forms.RadioButton()
        Me.GRD_check = New System.Windows.Forms.Label()
        Me.GRDL014 = New System.Windows.Forms.Label()
        Me.GRDL015 = New System.Windows.Forms.Label()
        Me.GRDG001.SuspendLayout()
        Me.GRDG003.SuspendLayout()
        Me.GRDG002.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRDB002
        '
        Me.GRDB002.Location = New System.Drawing.Point(89, 55)
        Me.GRDB002.Name = "GRDB002"
        Me.GRDB002.Size = New System.Drawing.Size(58, 31)
        Me.GRDB002.TabIndex = 4
        Me.GRDB002.Text = "Next"
        Me.GRDB002.UseVisualStyleBackColor = True
        '
        'GRDB001
        '
        Me.GRDB001.Location = New System.Drawing.Point(15, 55)
        Me.GRDB001.Name = "GRDB001"
        Me.GRDB001.Size = New System.Drawing.Size(62, 32)
        Me.GRDB001.TabIndex = 3
        Me.GRDB001.Text = "Last"
        Me.GRDB001.UseVisualStyleBackColor = True
        '
        'GRDB003
        '
        Me.GRDB003.Location = New System.Drawing.Point(165, 55)
        Me.GRDB003.Name = "GRDB003"
        Me.GRDB003.Size = New System.Drawing.Size(92, 29)
        Me.GRDB003.TabIndex = 5
        Me.GRDB003.Text = "Abbrechen"
        Me.GRDB003.UseVisualStyleBackColor = True
        '
        'GRDG001
        '
        Me.GRDG001.Controls.Add(Me.GRDB004)
        Me.GRDG001.Controls.Add(Me.GRD_TotalCount)
        Me.GRDG001.Controls.Add(Me.GRDL011)
        Me.GRDG001.Controls.Add(Me.GRD_PartCount)
        Me.GRDG001.Controls.Add(Me.GRDL010)
        Me.GRDG001.Controls.Add(Me.GRD_Weight)
        Me.GRDG001.Controls.Add(Me.GRDL009)
        Me.GRDG001.Controls.Add(Me.GRD_Dim)
        Me.GRDG001.Controls.Add(Me.GRDL008)
        Me.GRDG001.Controls.Add(Me.GRD_ItemNum)
        Me.GRDG001.Controls.Add(Me.GRDL007)
        Me.GRDG001.Controls.Add(Me.GRD_OrigPosNum)
        Me.GRDG001.Controls.Add(Me.GRDL006)
        Me.GRDG001.Controls.Add(Me.GRD_ShipNum)
        Me.GRDG001.Controls.Add(Me.GRDL005)
        Me.GRDG001.Controls.Add(Me.GRD_PosNum)
        Me.GRDG001.Controls.Add(Me.GRDL001)
        Me.GRDG001.Controls.Add(Me.GRD_Note2)
        Me.GRDG001.Controls.Add(Me.GRDL004)
        Me.GRDG001.Controls.Add(Me.GRD_Note1)
        Me.GRDG001.Controls.Add(Me.GRDL003)
        Me.GRDG001.Controls.Add(Me.GRD_Name)
        Me.GRDG001.Controls.Add(Me.GRDL002)
        Me.GRDG001.Location = New System.Drawing.Point(12, 12)
        Me.GRDG001.Name = "GRDG001"
        Me.GRDG001.Size = New System.Drawing.Size(488, 226)
        Me.GRDG001.TabIndex = 5
        Me.GRDG001.TabStop = False
        Me.GRDG001.Text = "Baugruppen Eigenschaften"
        '
        'GRDB004
        '
        Me.GRDB004.Location = New System.Drawing.Point(338, 169)
        Me.GRDB004.Name = "GRDB004"
        Me.GRDB004.Size = New System.Drawing.Size(134, 36)
        Me.GRDB004.TabIndex = 8
        Me.GRDB004.Text = "Ändern"
        Me.GRDB004.UseVisualStyleBackColor = True
        '
        'GRD_TotalCount
        '
        Me.GRD_TotalCount.Enabled = False
        Me.GRD_TotalCount.Location = New System.Drawing.Point(361, 111)
        Me.GRD_TotalCount.Name = "GRD_TotalCount"
        Me.GRD_TotalCount.Size = New System.Drawing.Size(112, 20)
        Me.GRD_TotalCount.TabIndex = 1
        '
        'GRDL011
        '
        Me.GRDL011.AutoSize = True
        Me.GRDL011.Location = New System.Drawing.Point(293, 115)
        Me.GRDL011.Name = "GRDL011"
        Me.GRDL011.Size = New System.Drawing.Size(43, 13)
        Me.GRDL011.TabIndex = 0
        Me.GRDL011.Text = "Gesamt"
        '
        'GRD_PartCount
        '
        Me.GRD_PartCount.Enabled = False
        Me.GRD_PartCount.Location = New System.Drawing.Point(361, 85)
        Me.GRD_PartCount.Name = "GRD_PartCount"
        Me.GRD_PartCount.Size = New System.Drawing.Size(112, 20)
        Me.GRD_PartCount.TabIndex = 1
        '
        'GRDL010
        '
        Me.GRDL010.AutoSize = True
        Me.GRDL010.Location = New System.Drawing.Point(293, 89)
        Me.GRDL010.Name = "GRDL010"
        Me.GRDL010.Size = New System.Drawing.Size(61, 13)
        Me.GRDL010.TabIndex = 0
        Me.GRDL010.Text = "Teileanzahl"
        '
        'GRD_Weight
        '
        Me.GRD_Weight.Enabled = False
        Me.GRD_Weight.Location = New System.Drawing.Point(361, 59)
        Me.GRD_Weight.Name = "GRD_Weight"
        Me.GRD_Weight.Size = New System.Drawing.Size(112, 20)
        Me.GRD_Weight.TabIndex = 1
        '
        'GRDL009
        '
        Me.GRDL009.AutoSize = True
        Me.GRDL009.Location = New System.Drawing.Point(293, 63)
        Me.GRDL009.Name = "GRDL009"
        Me.GRDL009.Size = New System.Drawing.Size(46, 13)
        Me.GRDL009.TabIndex = 0
        Me.GRDL009.Text = "Gewicht"
        '
        'GRD_Dim
        '
        Me.GRD_Dim.Enabled = False
        Me.GRD_Dim.Location = New System.Drawing.Point(361, 29)
        Me.GRD_Dim.Name = "GRD_Dim"
        Me.GRD_Dim.Size = New System.Drawing.Size(112, 20)
        Me.GRD_Dim.TabIndex = 1
        '
        'GRDL008
        '
        Me.GRDL008.AutoSize = True
        Me.GRDL008.Location = New System.Drawing.Point(293, 33)
        Me.GRDL008.Name = "GRDL008"
        Me.GRDL008.Size = New System.Drawing.Size(34, 13)
        Me.GRDL008.TabIndex = 0
        Me.GRDL008.Text = "Maße"
        '
        'GRD_ItemNum
        '
        Me.GRD_ItemNum.Location = New System.Drawing.Point(113, 185)
        Me.GRD_ItemNum.Name = "GRD_ItemNum"
        Me.GRD_ItemNum.Size = New System.Drawing.Size(164, 20)
        Me.GRD_ItemNum.TabIndex = 7
        '
        'GRDL007
        '
        Me.GRDL007.AutoSize = True
        Me.GRDL007.Location = New System.Drawing.Point(17, 189)
        Me.GRDL007.Name = "GRDL007"
        Me.GRDL007.Size = New System.Drawing.Size(36, 13)
        Me.GRDL007.TabIndex = 0
        Me.GRDL007.Text = "Artikel"
        '
        'GRD_OrigPosNum
        '
        Me.GRD_OrigPosNum.Location = New System.Drawing.Point(113, 159)
        Me.GRD_OrigPosNum.Name = "GRD_OrigPosNum"
        Me.GRD_OrigPosNum.Size = New System.Drawing.Size(164, 20)
        Me.GRD_OrigPosNum.TabIndex = 6
        '
        'GRDL006
        '
        Me.GRDL006.AutoSize = True
        Me.GRDL006.Location = New System.Drawing.Point(17, 163)
        Me.GRDL006.Name = "GRDL006"
        Me.GRDL006.Size = New System.Drawing.Size(64, 13)
        Me.GRDL006.TabIndex = 0
        Me.GRDL006.Text = "OrigPosnum"
        '
        'GRD_ShipNum
        '
        Me.GRD_ShipNum.Location = New System.Drawing.Point(113, 133)
        Me.GRD_ShipNum.Name = "GRD_ShipNum"
        Me.GRD_ShipNum.Size = New System.Drawing.Size(164, 20)
        Me.GRD_ShipNum.TabIndex = 5
        '
        'GRDL005
        '
        Me.GRDL005.AutoSize = True
        Me.GRDL005.Location = New System.Drawing.Point(17, 137)
        Me.GRDL005.Name = "GRDL005"
        Me.GRDL005.Size = New System.Drawing.Size(83, 13)
        Me.GRDL005.TabIndex = 0
        Me.GRDL005.Text = "Versandnummer"
        '
        'GRD_PosNum
        '
        Me.GRD_PosNum.Location = New System.Drawing.Point(113, 26)
        Me.GRD_PosNum.Name = "GRD_PosNum"
        Me.GRD_PosNum.Size = New System.Drawing.Size(164, 20)
        Me.GRD_PosNum.TabIndex = 1
        '
        'GRDL001
        '
        Me.GRDL001.AutoSize = True
        Me.GRDL001.Location = New System.Drawing.Point(17, 30)
        Me.GRDL001.Name = "GRDL001"
        Me.GRDL001.Size = New System.Drawing.Size(86, 13)
        Me.GRDL001.TabIndex = 0
        Me.GRDL001.Text = "Positionsnummer"
        '
        'GRD_Note2
        '
        Me.GRD_Note2.Location = New System.Drawing.Point(113, 107)
        Me.GRD_Note2.Name = "GRD_Note2"
        Me.GRD_Note2.Size = New System.Drawing.Size(164, 20)
        Me.GRD_Note2.TabIndex = 4
        '
        'GRDL004
        '
        Me.GRDL004.AutoSize = True
        Me.GRDL004.Location = New System.Drawing.Point(17, 111)
        Me.GRDL004.Name = "GRDL004"
        Me.GRDL004.Size = New System.Drawing.Size(52, 13)
        Me.GRDL004.TabIndex = 0
        Me.GRDL004.Text = "Bemerk 2"
        '
        'GRD_Note1
        '
        Me.GRD_Note1.Location = New System.Drawing.Point(113, 81)
        Me.GRD_Note1.Name = "GRD_Note1"
        Me.GRD_Note1.Size = New System.Drawing.Size(164, 20)
        Me.GRD_Note1.TabIndex = 3
        '
        'GRDL003
        '
        Me.GRDL003.AutoSize = True
        Me.GRDL003.Location = New System.Drawing.Point(17, 85)
        Me.GRDL003.Name = "GRDL003"
        Me.GRDL003.Size = New System.Drawing.Size(52, 13)
        Me.GRDL003.TabIndex = 0
        Me.GRDL003.Text = "Bemerk 1"
        '
        'GRD_Name
        '
        Me.GRD_Name.Location = New System.Drawing.Point(113, 52)
        Me.GRD_Name.Name = "GRD_Name"
        Me.GRD_Name.Size = New System.Drawing.Size(164, 20)
        Me.GRD_Name.TabIndex = 2
        '
        'GRDL002
        '
        Me.GRDL002.AutoSize = True
        Me.GRDL002.Location = New System.Drawing.Point(17, 56)
        Me.GRDL002.Name = "GRDL002"
        Me.GRDL002.Size = New System.Drawing.Size(35, 13)
        Me.GRDL002.TabIndex = 0
        Me.GRDL002.Text = "Name"
        '
        'GroupCount
        '
        Me.GroupCount.AutoSize = True
        Me.GroupCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupCount.Location = New System.Drawing.Point(63, 22)
        Me.GroupCount.Name = "GroupCount"
        Me.GroupCount.Size = New System.Drawing.Size(33, 15)
        Me.GroupCount.TabIndex = 6
        Me.GroupCount.Text = "1000"
        Me.GroupCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GRD_ID
        '
        Me.GRD_ID.AutoSize = True
        Me.GRD_ID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GRD_ID.Location = New System.Drawing.Point(185, 22)
        Me.GRD_ID.Name = "GRD_ID"
        Me.GRD_ID.Size = New System.Drawing.Size(33, 15)
        Me.GRD_ID.TabIndex = 7
        Me.GRD_ID.Text = "1000"
        Me.GRD_ID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GRDL012
        '
        Me.GRDL012.AutoSize = True
        Me.GRDL012.Location = New System.Drawing.Point(16, 24)
        Me.GRDL012.Name = "GRDL012"
        Me.GRDL012.Size = New System.Drawing.Size(42, 13)
        Me.GRDL012.TabIndex = 0
        Me.GRDL012.Text = "Anzahl:"
        '
        'GRDL013
        '
        Me.GRDL013.AutoSize = True
        Me.GRDL013.Location = New System.Drawing.Point(139, 24)
        Me.GRDL013.Name = "GRDL013"
        Me.GRDL013.Size = New System.Drawing.Size(42, 13)
        Me.GRDL013.TabIndex = 0
        Me.GRDL013.Text = "Aktuell:"
        '
        'GRDG003
        '
        Me.GRDG003.Controls.Add(Me.GRDB003)
        Me.GRDG003.Controls.Add(Me.GRDL012)
        Me.GRDG003.Controls.Add(Me.GRD_ID)
        Me.GRDG003.Controls.Add(Me.GRDL013)
        Me.GRDG003.Controls.Add(Me.GroupCount)
        Me.GRDG003.Controls.Add(Me.GRDB002)
        Me.GRDG003.Controls.Add(Me.GRDB001)
        Me.GRDG003.Location = New System.Drawing.Point(231, 244)
        Me.GRDG003.Name = "GRDG003"
        Me.GRDG003.Size = New System.Drawing.Size(270, 101)
        Me.GRDG003.TabIndex = 9
        Me.GRDG003.TabStop = False
        '
        'GRDG002
        '
        Me.GRDG002.Controls.Add(Me.GRDR002)
        Me.GRDG002.Controls.Add(Me.GRDR001)
        Me.GRDG002.Location = New System.Drawing.Point(12, 244)
        Me.GRDG002.Name = "GRDG002"
        Me.GRDG002.Size = New System.Drawing.Size(213, 100)
        Me.GRDG002.TabIndex = 10
        Me.GRDG002.TabStop = False
        Me.GRDG002.Text = "Gleiche Positionsnummern anzeigen"
        '
        'GRDR002
        '
        Me.GRDR002.AutoSize = True
        Me.GRDR002.Location = New System.Drawing.Point(23, 65)
        Me.GRDR002.Name = "GRDR002"
        Me.GRDR002.Size = New System.Drawing.Size(51, 11)
        Me.GRDR002.TabIndex = 0
        Me.GRDR002.Text = "Zusammen"
        Me.GRDR002.UseVisualStyleBackColor = True
        '
        'GRDR001
        '
        Me.GRDR001.AutoSize = True
        Me.GRDR001.Checked = True
        Me.GRDR001.Location = New System.Drawing.Point(23, 33)
        Me.GRDR001.Name = "GRDR001"
        Me.GRDR001.Size = New System.Drawing.Size(61, 11)
        Me.GRDR001.TabIndex = 0
        Me.GRDR001.TabStop = True
        Me.GRDR001.Text = "Nacheinander"
        Me.GRDR001.UseVisualStyleBackColor = True
        '
        'GRD_check
        '
        Me.GRD_check.AutoSize = True
        Me.GRD_check.Location = New System.Drawing.Point(153, 433)
        Me.GRD_check.Name = "GRD_check"
        Me.GRD_check.Size = New System.Drawing.Size(13, 13)
        Me.GRD_check.TabIndex = 11
        Me.GRD_check.Text = "0"
        '
        'GRDL014
        '
        Me.GRDL014.AutoSize = True
        Me.GRDL014.Location = New System.Drawing.Point(324, 396)
        Me.GRDL014.Name = "GRDL014"
        Me.GRDL014.Size = New System.Drawing.Size(26, 13)
        Me.GRDL014.TabIndex = 12
        Me.GRDL014.Text = "End"
        '
        'GRDL015
        '
        Me.GRDL015.AutoSize = True
        Me.GRDL015.Location = New System.Drawing.Point(324, 423)
        Me.GRDL015.Name = "GRDL015"
        Me.GRDL015.Size = New System.Drawing.Size(29, 13)
        Me.GRDL015.TabIndex = 13
        Me.GRDL015.Text = "Next"
        '
        'GRDH001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(513, 468)
        Me.Controls.Add(Me.GRDL015)
        Me.Controls.Add(Me.GRDL014)
        Me.Controls.Add(Me.GRD_check)
        Me.Controls.Add(Me.GRDG002)
        Me.Controls.Add(Me.GRDG003)
        Me.Controls.Add(Me.GRDG001)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "GRDH001"
        Me.Text = "Form1"
        Me.GRDG001.ResumeLayout(False)
        Me.GRDG001.PerformLayout()
        Me.GRDG003.ResumeLayout(False)
        Me.GRDG003.PerformLayout()
        Me.GRDG002.ResumeLayout(False)
        Me.GRDG002.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRDB002 As System.Windows.Forms.Button
    Friend WithEvents GRDB001 As System.Windows.Forms.Button
    Friend WithEvents GRDB003 As System.Windows.Forms.Button
    Friend WithEvents GRDG001 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupCount As System.Windows.Forms.Label
    Friend WithEvents GRD_ID As System.Windows.Forms.Label
    Friend WithEvents GRD_TotalCount As System.Windows.Forms.TextBox
    Friend WithEvents GRDL011 As System.Windows.Forms.Label
    Friend WithEvents GRD_PartCount As System.Windows.Forms.TextBox
    Friend WithEvents GRDL010 As System.Windows.Forms.Label
    Friend WithEvents GRD_Weight As System.Windows.Forms.TextBox
    Friend WithEvents GRDL009 As System.Windows.Forms.Label
    Friend WithEvents GRD_Dim As System.Windows.Forms.TextBox
    Friend WithEvents GRDL008 As System.Windows.Forms.Label
    Friend WithEvents GRD_ItemNum As System.Windows.Forms.TextBox
    Friend WithEvents GRDL007 As System.Windows.Forms.Label
    Friend WithEvents GRD_OrigPosNum As System.Windows.Forms.TextBox
    Friend WithEvents GRDL006 As System.Windows.Forms.Label
    Friend WithEvents GRD_ShipNum As System.Windows.Forms.TextBox
    Friend WithEvents GRDL005 As System.Windows.Forms.Label
    Friend WithEvents GRD_PosNum As System.Windows.Forms.TextBox
    Friend WithEvents GRDL001 As System.Windows.Forms.Label
    Friend WithEvents GRD_Note2 As System.Windows.Forms.TextBox
    Friend WithEvents GRDL004 As System.Windows.Forms.Label
    Friend WithEvents GRD_Note1 As System.Windows.Forms.TextBox
    Friend WithEvents GRDL003 As System.Windows.Forms.Label
    Friend WithEvents GRD_Name As System.Windows.Forms.TextBox
    Friend WithEvents GRDL002 As System.Windows.Forms.Label
    Friend WithEvents GRDL012 As System.Windows.Forms.Label
    Friend WithEvents GRDL013 As System.Windows.Forms.Label
    Friend WithEvents GRDG003 As System.Windows.Forms.GroupBox
    Friend WithEvents GRDG002 As System.Windows.Forms.GroupBox
    Friend WithEvents GRDR002 As System.Windows.Forms.RadioButton
    Friend WithEvents GRDR001 As System.Windows.Forms.RadioButton
    Friend WithEvents GRD_check As System.Windows.Forms.Label
    Friend WithEvents GRDB004 As System.Windows.Forms.Button
    Friend WithEvents GRDL014 As System.Windows.Forms.Label
    Friend WithEvents GRDL015 As System.Windows.Forms.Label
End Class
End Namespace
