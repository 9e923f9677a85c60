' Windows Forms designer half of Form3: it declares the form's controls as WithEvents fields, plus
' a few private flags, a mode number, a fixed list of four strings and an untyped-size array for
' the form's own logic. The constructor runs InitializeComponent once; the field initial values
' are already in place by then. Dispose first releases the designer's component container and then
' always hands off to the base form, so controls and components are freed together when the form
' closes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not on the
            ' finalizer path; the Nothing check covers a form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base form release its own controls and handle in
            ' the same mode as this call.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses, and Friend lets
    ''' other code in the same assembly reach them directly.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_Cb1fax As System.Windows.Forms.TextBox
    Friend WithEvents TB_Cb1adr1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Cb1adr2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Cb2fax As System.Windows.Forms.TextBox
    Friend WithEvents TB_Cb2tel As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TB_Cb2adr2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Cb2adr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TB_Cb2uno As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TB_Cb2nam As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TB_Cb1tel As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BT_ForSelet As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_drwdir As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GBox_meis As System.Windows.Forms.GroupBox
    Friend WithEvents TB_M104 As System.Windows.Forms.TextBox
    Friend WithEvents TB_M103 As System.Windows.Forms.TextBox
    Friend WithEvents TB_M102 As System.Windows.Forms.TextBox
    Friend WithEvents TB_M101 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BT_M1del As System.Windows.Forms.Button
    Friend WithEvents BT_M1add As System.Windows.Forms.Button
    Friend WithEvents BT_M1chenge As System.Windows.Forms.Button
    Friend WithEvents CB_M1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents BT_M1can As System.Windows.Forms.Button
    Friend WithEvents BT_M1reg As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_M2date3 As System.Windows.Forms.TextBox
    Friend WithEvents TB_M2date2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_M2date1 As System.Windows.Forms.TextBox
    Friend WithEvents CB_M2datef3 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_M2datef2 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_M2datef1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_M2kom3 As System.Windows.Forms.TextBox
    Friend WithEvents TB_M2kom2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_M2kom1 As System.Windows.Forms.TextBox
    Friend WithEvents CB_M2komf3 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_M2komf2 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_M2komf1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_M2kgf As System.Windows.Forms.CheckBox
    Friend WithEvents CB_M2honf As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_M2pagf As System.Windows.Forms.CheckBox
    Friend WithEvents RB_M2kt As System.Windows.Forms.RadioButton
    Friend WithEvents RB_M2ky As System.Windows.Forms.RadioButton
    Friend WithEvents TB_M2pagc As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents BT_KzReg As System.Windows.Forms.Button

    ''' <summary>
    ''' In VB, field initializers run after the base constructor and before the constructor body, so
    ''' these start values already hold while InitializeComponent runs and raises control events.
    ''' </summary>
    Private FoM_Lodi As Boolean = True
    Private FoM_Can As Boolean = False
    ''' <summary>
    ''' Public, so code outside this form can read or set it; it starts False for every new Form3
    ''' instance.
    ''' </summary>
    Public M1Regflg As Boolean = False
    ''' <summary>
    ''' Starts at 0 for each new form instance.
    ''' </summary>
    Private M1_mode As Integer = 0
    ''' <summary>
    ''' A fixed array of four entries, indices 0 through 3, so UBound(cbCList3) is 3.
    ''' </summary>
    Private cbCList3() As String = {"SD295", "SD345", "SD390", "SD490"}
    ''' <summary>
    ''' Declared without a size, so it stays Nothing until code assigns or ReDims it; indexing it or
    ''' taking UBound before then throws.
    ''' </summary>
    Private wtemp() As T_ENVMD

    ''' <summary>
    ''' InitializeComponent must run here before any control field is used, since the control fields
    ''' stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
