' A Windows Forms window whose designer-managed controls are held in WithEvents fields, next to
' public arrays and a flag that other code reads and writes. The constructor builds the controls
' through InitializeComponent, and Dispose releases the designer component container before the
' base form. Every control field is Nothing until InitializeComponent has run.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UberwachungsForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and the
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this class bind to these controls' events, and
    ''' Friend opens the fields to code in the same assembly.
    ''' </summary>
    Friend WithEvents OkBut As System.Windows.Forms.Button
    Friend WithEvents surveillanceLabel As System.Windows.Forms.Label
    Friend WithEvents StartStopBut As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents OutputCheck As System.Windows.Forms.CheckBox
    Friend WithEvents KassetteCombo As System.Windows.Forms.ComboBox
    Friend WithEvents InputCheck As System.Windows.Forms.CheckBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A PowerPacks ShapeContainer hosts drawn line and shape controls on the form.
    ''' </summary>
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents StatusBox As System.Windows.Forms.TextBox
    Friend WithEvents LogAllCheck As System.Windows.Forms.CheckBox
    Friend WithEvents StatusBoxLabel As System.Windows.Forms.Label
    Friend WithEvents ShowErrorBut As System.Windows.Forms.Button
    Friend WithEvents CheckCNBox As System.Windows.Forms.CheckBox
    Friend WithEvents CNWertTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ShowACCErrBut As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CNMinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResetBut As System.Windows.Forms.Button

    ''' <summary>
    ''' VB array bounds are inclusive upper bounds, so this is 41 by 5 (indices 0 to 40 and 0 to 4),
    ''' 205 Decimal cells that all start at 0.
    ''' </summary>
    Public StatusArr(40, 4) As Decimal
    ''' <summary>
    ''' Same 41 by 5 shape as StatusArr, so one pair of indices addresses both arrays. Every String
    ''' element starts as Nothing.
    ''' </summary>
    Public InAccArr(40, 4) As String

    ''' <summary>
    ''' 41 entries (0 to 40), matching the first dimension of the two arrays above, each Nothing
    ''' until assigned.
    ''' </summary>
    Public StatusLockArr(40) As String
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Public ResetToDefault As Boolean

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
