Namespace ProSteelTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MODH001
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents TabControl1 As Windows.Forms.TabControl
    Friend WithEvents MODT001 As Windows.Forms.TabPage
    Friend WithEvents MODT002 As Windows.Forms.TabPage
    Friend WithEvents MODB003 As Windows.Forms.Button
    Friend WithEvents MODB002 As Windows.Forms.Button
    Friend WithEvents MODB001 As Windows.Forms.Button
    Friend WithEvents MODO008 As Windows.Forms.CheckBox
    Friend WithEvents MODO007 As Windows.Forms.CheckBox
    Friend WithEvents MODO006 As Windows.Forms.CheckBox
    Friend WithEvents MODO005 As Windows.Forms.CheckBox
    Friend WithEvents MODO004 As Windows.Forms.CheckBox
    Friend WithEvents MODO003 As Windows.Forms.CheckBox
    Friend WithEvents MODO002 As Windows.Forms.CheckBox
    Friend WithEvents MODO001 As Windows.Forms.CheckBox
    Friend WithEvents MODB007 As Windows.Forms.Button
    Friend WithEvents MODB006 As Windows.Forms.Button
    Friend WithEvents MODB005 As Windows.Forms.Button
    Friend WithEvents MODB004 As Windows.Forms.Button
    Friend WithEvents MODG003 As Windows.Forms.GroupBox
    Friend WithEvents MODC001 As Windows.Forms.ComboBox
    Friend WithEvents MODG002 As Windows.Forms.GroupBox
    Friend WithEvents BoZuAchseV As Windows.Forms.TextBox
    Friend WithEvents BoZuBereichMax As Windows.Forms.TextBox
    Friend WithEvents BoZuBereichMin As Windows.Forms.TextBox
    Friend WithEvents BoZuDurchmV As Windows.Forms.TextBox
    Friend WithEvents MODR004 As Windows.Forms.RadioButton
    Friend WithEvents MODR003 As Windows.Forms.RadioButton
    Friend WithEvents MODR002 As Windows.Forms.RadioButton
    Friend WithEvents MODR001 As Windows.Forms.RadioButton
    Friend WithEvents MODG001 As Windows.Forms.GroupBox
    Friend WithEvents BoFiSack As Windows.Forms.RadioButton
    Friend WithEvents BoFiStufe As Windows.Forms.RadioButton
    Friend WithEvents BoFiSenk As Windows.Forms.RadioButton
    Friend WithEvents BoFiGewinde As Windows.Forms.RadioButton
    Friend WithEvents BoFiBohrung As Windows.Forms.RadioButton
    Friend WithEvents MODT003 As Windows.Forms.TabPage
    Friend WithEvents BoFiLang As Windows.Forms.RadioButton
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents BoErWinkelV As Windows.Forms.TextBox
    Friend WithEvents BoErTiefeV As Windows.Forms.TextBox
    Friend WithEvents MODL001 As Windows.Forms.Label
    Friend WithEvents MODL002 As Windows.Forms.Label
    Friend WithEvents MODR006 As Windows.Forms.RadioButton
    Friend WithEvents MODR005 As Windows.Forms.RadioButton
    Friend WithEvents BoErDMneuV As Windows.Forms.TextBox
    Friend WithEvents MODB011 As Windows.Forms.Button
    Friend WithEvents MODB010 As Windows.Forms.Button
    Friend WithEvents MODB009 As Windows.Forms.Button
    Friend WithEvents MODB008 As Windows.Forms.Button
    Friend WithEvents MODG006 As Windows.Forms.GroupBox
    Friend WithEvents MODG005 As Windows.Forms.GroupBox
    Friend WithEvents MODG004 As Windows.Forms.GroupBox
    Friend WithEvents Fikonkav As Windows.Forms.RadioButton
    Friend WithEvents Fikonvex As Windows.Forms.RadioButton
    Friend WithEvents FiFase As Windows.Forms.RadioButton
    Friend WithEvents ErKan2te As Windows.Forms.TextBox
    Friend WithEvents ErKan1te As Windows.Forms.TextBox
    Friend WithEvents MODL021 As Windows.Forms.Label
    Friend WithEvents MODL020 As Windows.Forms.Label
    Friend WithEvents MODR012 As Windows.Forms.RadioButton
    Friend WithEvents MODR011 As Windows.Forms.RadioButton
    Friend WithEvents MODC002 As Windows.Forms.ComboBox
    Friend WithEvents FilterKa2nte As Windows.Forms.TextBox
    Friend WithEvents FilterKa1nte As Windows.Forms.TextBox
    Friend WithEvents MODR009 As Windows.Forms.RadioButton
    Friend WithEvents MODR008 As Windows.Forms.RadioButton
    Friend WithEvents MODL003 As Windows.Forms.Label
    Friend WithEvents MODL004 As Windows.Forms.Label
    Friend WithEvents MODL005 As Windows.Forms.Label
    Friend WithEvents MODL006 As Windows.Forms.Label
    Friend WithEvents MODL007 As Windows.Forms.Label
    Friend WithEvents MODL008 As Windows.Forms.Label
    Friend WithEvents MODL009 As Windows.Forms.Label
    Friend WithEvents MODL010 As Windows.Forms.Label
    Friend WithEvents MODL011 As Windows.Forms.Label
    Friend WithEvents MODL012 As Windows.Forms.Label
    Friend WithEvents MODL013 As Windows.Forms.Label
    Friend WithEvents MODL014 As Windows.Forms.Label
    Friend WithEvents MODL015 As Windows.Forms.Label
    Friend WithEvents MODL016 As Windows.Forms.Label
    Friend WithEvents MODL017 As Windows.Forms.Label
    Friend WithEvents MODL018 As Windows.Forms.Label
    Friend WithEvents MODR007 As Windows.Forms.RadioButton
    Friend WithEvents MODR010 As Windows.Forms.Label
    Friend WithEvents MODL022 As Windows.Forms.Label
    Friend WithEvents MODL023 As Windows.Forms.Label
    Friend WithEvents MODL024 As Windows.Forms.Label
End Class
End Namespace
