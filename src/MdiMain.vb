Imports System
Imports System.Net.Mail
Imports Infragistics.Win.UltraWinToolbars
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Text.Json
Imports MySqlConnector
Imports System.Threading
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' StatusStrip1 and the four ToolStripStatusLabel fields are declared separately, so each label
    ''' can be read or updated directly through its own field.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripRevision As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStatusRev As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripComents As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripFileInUse As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ArcAbrCom As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents bt2 As System.Windows.Forms.Button
    Friend WithEvents tb01 As System.Windows.Forms.TextBox
    Friend WithEvents bt1 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents rich01 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb02 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes this private to the class; it stays Nothing until assigned, so any
    ''' use must check for Nothing, and since it is not in components the Dispose override does not
    ''' release it.
    ''' </summary>
    Dim StartupConn As MySqlConnection = Nothing
    ''' <summary>
    ''' Starts False for every new window, so no inactivity warning is recorded as shown.
    ''' </summary>
    Private AvisoInactividadMostrado As Boolean = False

    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached.
    ''' </summary>
    Public Event InicioCompleto As InicioCompletoEventHandler

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because those fields are
    ''' Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs even if releasing the
        ' components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone; components can also be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
