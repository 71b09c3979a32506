Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Mail
Imports LarcomAndYoung.Windows.Forms
Imports MySqlConnector
Imports Infragistics.Win
Imports nsoftware.InQB
Imports Newtonsoft.Json
Imports System.IO.Compression
Imports Infragistics.Win.UltraWinGrid
Imports System.Net.Mime.MediaTypeNames
Imports System.Security.Cryptography
Imports System.Net.Http
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ug2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents rbIT4 As RadioButton
    Friend WithEvents rbIT3 As RadioButton
    Friend WithEvents rbIT2 As RadioButton
    Friend WithEvents rbIT1 As RadioButton
    Friend WithEvents Label5 As Label
    ''' <summary>
    ''' RetInd01 to RetInd12 give one box per month and RetIndT1 to RetIndT4 one per quarter.
    ''' TextBox.Text is a string, so totals have to parse it, and an empty box makes Decimal.Parse
    ''' throw FormatException.
    ''' </summary>
    Friend WithEvents RetInd03 As TextBox
    Friend WithEvents RetInd02 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents RetInd01 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents RetIndT1 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents RetIndT4 As TextBox
    Friend WithEvents RetIndT3 As TextBox
    Friend WithEvents RetIndT2 As TextBox
    Friend WithEvents RetInd12 As TextBox
    Friend WithEvents RetInd09 As TextBox
    Friend WithEvents RetInd06 As TextBox
    Friend WithEvents RetInd11 As TextBox
    Friend WithEvents RetInd08 As TextBox
    Friend WithEvents RetInd05 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents RetInd10 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents RetInd07 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents RetInd04 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label19 As Label
    ''' <summary>
    ''' Four TotCor boxes against twelve RetCor boxes means three monthly boxes per quarter. TotCor1
    ''' lines up with RetCor01 to RetCor03, and TotCor4 with RetCor10 to RetCor12.
    ''' </summary>
    Friend WithEvents TotCor4 As TextBox
    Friend WithEvents TotCor3 As TextBox
    Friend WithEvents TotCor2 As TextBox
    Friend WithEvents TotCor1 As TextBox
    Friend WithEvents RetCor12 As TextBox
    Friend WithEvents RetCor09 As TextBox
    Friend WithEvents RetCor06 As TextBox
    Friend WithEvents RetCor03 As TextBox
    Friend WithEvents RetCor11 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents RetCor08 As TextBox
    Friend WithEvents RetCor05 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents RetCor02 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents RetCor10 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents RetCor07 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents RetCor04 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents RetCor01 As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents ub26 As Infragistics.Win.Misc.UltraButton

    Public Ds As String
    Public Df As String
    ''' <summary>
    ''' Public, so code holding the form can read or set it. A Decimal starts at 0 and keeps exact
    ''' cents, unlike Double.
    ''' </summary>
    Public Tot As Decimal
    Public Dt As Decimal
    ''' <summary>
    ''' A data reader kept in a field keeps its connection busy until the reader is closed.
    ''' MySqlConnector allows only one open reader per connection, so the reader has to be closed
    ''' before another command runs on that connection.
    ''' </summary>
    Private reader As MySqlDataReader
    Dim Fc As String
    Dim Ft As String
    Dim MC As Byte
    Dim MT As Byte
    Dim ic As Integer
    Private pv As Integer
    ''' <summary>
    ''' Both flags start as False when the form is built.
    ''' </summary>
    Private Flg As Boolean
    Private Flg1 As Boolean
    Dim Cp As Byte
    Dim Nn As String
    Dim Ni As String
    Dim Np As String
    Dim Nm As String
End Class
