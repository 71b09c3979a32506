Imports System.Data.OleDb
Imports MySqlConnector
Imports System.Text.Json
Imports System.Net.Http
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Contratados
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbEmail As TextBox
    Friend WithEvents tbRelevo As TextBox
    Friend WithEvents tbTipoServ As TextBox
    Friend WithEvents tbDirP2 As TextBox
    Friend WithEvents tbMunP As TextBox
    Friend WithEvents mZipP As MaskedTextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents tbPaisP As TextBox
    Friend WithEvents lbCat As ListBox
    Friend WithEvents lbProy As ListBox
    Friend WithEvents lbDep As ListBox
    Friend WithEvents cb1 As ComboBox
    Friend WithEvents ub26 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub05 As Infragistics.Win.Misc.UltraButton

    ''' <summary>
    ''' Class-level Dim fields are Private; TDat and the Boolean flags below start False, and lh,
    ''' being a Long, starts at 0.
    ''' </summary>
    Dim TDat As Boolean = False
    Dim cog As String
    Dim lh As Long

    Dim flagp As Boolean = False
    Dim TTr As Boolean = False
    ''' <summary>
    ''' MouseMoved has no initializer, so it also starts False.
    ''' </summary>
    Dim MouseMoved As Boolean
    ''' <summary>
    ''' These String fields have no initializer and start as Nothing, not as an empty string, until
    ''' some code assigns them.
    ''' </summary>
    Private nc As String
    Private nb As String
    Private ni As String
    Private np As String
    Private nm As String
    Private nProy As String
    Private nCat As String

    Private ePDCKOAhorro As String
    Private ePDOKPreNote As String
    Private Pd1 As String

    Private eMedCua As String
    Private eSerSal As String
    Private eRelevo As String

    ''' <summary>
    ''' The 11 is an upper bound, not a length, so vD holds twelve strings at indexes 0 through 11,
    ''' each Nothing until set.
    ''' </summary>
    Dim vD(11) As String

    Dim cExCod As String

    ''' <summary>
    ''' Unlike the other String fields, this one starts as an empty string, so it can be compared or
    ''' measured before any value is assigned without a null check.
    ''' </summary>
    Private LastModifiedOriginal As String = ""

    ''' <summary>
    ''' The constructor only builds the controls through InitializeComponent; any code that reads or
    ''' writes a control must run after this call returns, or it will meet Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form disposal run even if releasing the components container
        ' throws.
        Try
            ' disposing is True when Dispose is called explicitly rather than from finalization,
            ' the only case where managed components should be released; components stays Nothing
            ' when the form holds no container-owned components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose releases the form's window handle and child controls, so it runs
            ' last, after the components container is gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
