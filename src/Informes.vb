Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Gnostice.PDFOne
Imports GarnoLix.FilesDef
Imports GarnoLix.FuncionesGlobales

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Informes
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are held in WithEvents fields so that event handlers in the rest of the class can
    ''' attach to them with Handles clauses.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ug1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ck4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ck3 As System.Windows.Forms.CheckBox
    Friend WithEvents ck9 As System.Windows.Forms.CheckBox
    Friend WithEvents ck8 As System.Windows.Forms.CheckBox
    Friend WithEvents ck7 As System.Windows.Forms.CheckBox
    Friend WithEvents ck6 As System.Windows.Forms.CheckBox
    Friend WithEvents ck5 As System.Windows.Forms.CheckBox
    Friend WithEvents ck2 As System.Windows.Forms.CheckBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ug2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ck12 As System.Windows.Forms.CheckBox
    Friend WithEvents ck11 As System.Windows.Forms.CheckBox
    Friend WithEvents ck10 As System.Windows.Forms.CheckBox
    Friend WithEvents ck15 As System.Windows.Forms.CheckBox
    Friend WithEvents ck14 As System.Windows.Forms.CheckBox
    Friend WithEvents ck13 As System.Windows.Forms.CheckBox
    Friend WithEvents ck17 As System.Windows.Forms.CheckBox
    Friend WithEvents ck16 As System.Windows.Forms.CheckBox
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents rb06 As System.Windows.Forms.RadioButton
    Friend WithEvents rb05 As System.Windows.Forms.RadioButton
    Friend WithEvents rb04 As System.Windows.Forms.RadioButton
    Friend WithEvents rb03 As System.Windows.Forms.RadioButton
    Friend WithEvents rb02 As System.Windows.Forms.RadioButton
    Friend WithEvents rb01 As System.Windows.Forms.RadioButton
    Friend WithEvents rb08 As System.Windows.Forms.RadioButton
    Friend WithEvents rb07 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' The two tables are separate objects that share the TableName "Totales", so they can't both
    ''' be added to the same DataSet, which requires unique table names.
    ''' </summary>
    Dim dataTable As New DataTable("Totales")
    Dim dataTable2 As New DataTable("Totales")

    ''' <summary>
    ''' Dim at class level makes these private fields, so their values persist between method calls
    ''' for the life of the form.
    ''' </summary>
    Dim Nn As String, Ni As String, Np As String, Nm As String, ColSort As String 'para imprimir
    Dim ModoHorasContratados As Boolean = False 'no se imprime agrupado por agencia
    ''' <summary>
    ''' It starts at -1, which is not the index of any item, so the first report chosen always
    ''' counts as a change.
    ''' </summary>
    Dim CurrentInforme As Integer = -1 ' para controlar el cambio de informe y no borrar filtros eliminado en el Cell Change
    Dim SH As Integer = 620
    ''' <summary>
    ''' SByte holds only -128 to 127, and assigning a value outside that range throws an
    ''' OverflowException.
    ''' </summary>
    Dim tn As SByte
    ''' <summary>
    ''' These Byte values are copied once, when the form is constructed, so later changes to the
    ''' FilesDef.Compdata settings do not reach a form that is already open.
    ''' </summary>
    Dim c1 As Byte = FilesDef.Compdata.UnaCol, c2 As Byte = FilesDef.Compdata.DosCol, c3 As Byte = FilesDef.Compdata.TreCol
    ''' <summary>
    ''' The list starts empty and is allocated once per form instance.
    ''' </summary>
    Dim FecPagoList As New List(Of String) ' para advertir cambio de Convenio en los pagos recibidos

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls, because every WithEvents
    ''' field above stays Nothing until it is called; the field initializers below it have already
    ''' run by then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' components is disposed only on an explicit Dispose call, not during finalization,
            ' and only when the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
