Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class test
    Inherits System.Windows.Forms.Form

    'Form esetén a Dispose metódus a komponenslista tisztítására szolgál.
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

    'Szükséges a Windows Form Designerhez
    Private components As System.ComponentModel.IContainer

    'Megjegyzés: a következő eljárás szükséges a Windows Form-tervezőhöz
    'Módosítható a Windows Form-tervezővel.  
    'Ne módosítsa kódszerkesztővel.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CBmaterial = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBdarstellungsklasse = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBprofiltype = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBprofilklasse = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBprofilgroesse = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CBmaterial
        '
        Me.CBmaterial.FormattingEnabled = True
        Me.CBmaterial.Location = New System.Drawing.Point(106, 61)
        Me.CBmaterial.Name = "CBmaterial"
        Me.CBmaterial.Size = New System.Drawing.Size(177, 21)
        Me.CBmaterial.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Material"
        '
        'CBdarstellungsklasse
        '
        Me.CBdarstellungsklasse.FormattingEnabled = True
        Me.CBdarstellungsklasse.Location = New System.Drawing.Point(226, 313)
        Me.CBdarstellungsklasse.Name = "CBdarstellungsklasse"
        Me.CBdarstellungsklasse.Size = New System.Drawing.Size(177, 21)
        Me.CBdarstellungsklasse.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 313)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Darstellungsklasse"
        '
        'CBprofiltype
        '
        Me.CBprofiltype.FormattingEnabled = True
        Me.CBprofiltype.Items.AddRange(New Object() {"Standard", "Sonderprofile", "Dach-Wandprofile", "Kombiprofile", "Schweißprofile"})
        Me.CBprofiltype.Location = New System.Drawing.Point(226, 349)
        Me.CBprofiltype.Name = "CBprofiltype"
        Me.CBprofiltype.Size = New System.Drawing.Size(177, 21)
        Me.CBprofiltype.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 349)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Profiltyp"
        '
        'CBprofilklasse
        '
        Me.CBprofilklasse.FormattingEnabled = True
        Me.CBprofilklasse.Location = New System.Drawing.Point(226, 387)
        Me.CBprofilklasse.Name = "CBprofilklasse"
        Me.CBprofilklasse.Size = New System.Drawing.Size(177, 21)
        Me.CBprofilklasse.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 387)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Profilklasse"
        '
        'CBprofilgroesse
        '
        Me.CBprofilgroesse.FormattingEnabled = True
        Me.CBprofilgroesse.Location = New System.Drawing.Point(226, 426)
        Me.CBprofilgroesse.Name = "CBprofilgroesse"
        Me.CBprofilgroesse.Size = New System.Drawing.Size(177, 21)
        Me.CBprofilgroesse.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(44, 426)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Profilgröße"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(203, 158)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 36)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 479)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBprofilgroesse)
        Me.Controls.Add(Me.CBprofilklasse)
        Me.Controls.Add(Me.CBprofiltype)
        Me.Controls.Add(Me.CBdarstellungsklasse)
        Me.Controls.Add(Me.CBmaterial)
        Me.Name = "test"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CBmaterial As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CBdarstellungsklasse As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CBprofiltype As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CBprofilklasse As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CBprofilgroesse As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Button1 As Button
End Class
End Namespace
