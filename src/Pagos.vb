Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports Infragistics.Win.Touch
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinSchedule
Imports MySqlConnector
Imports nsoftware.InQB
Imports nsoftware.InQBLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed only as IContainer and declared without New, so it holds Nothing until something
    ''' assigns it. In the Windows Forms designer pattern it collects non-control components so they
    ''' are disposed with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents tb13 As TextBox
    Friend WithEvents tb14 As TextBox
    Friend WithEvents tbDesc7 As TextBox
    Friend WithEvents tbTPagos As TextBox
    Friend WithEvents tbP08 As TextBox
    Friend WithEvents tbP04 As TextBox
    Friend WithEvents tbP06 As TextBox
    Friend WithEvents tbP02 As TextBox
    Friend WithEvents tbP07 As TextBox
    Friend WithEvents tbP03 As TextBox
    Friend WithEvents tbP05 As TextBox
    Friend WithEvents tbP09 As TextBox
    Friend WithEvents ub14 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbPorcRet As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents ck01 As CheckBox
    Friend WithEvents ub26 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label34 As Label
    Friend WithEvents Label83 As Label

    ''' <summary>
    ''' Dim at class level declares Private fields shared by every method of one form instance, so
    ''' values persist between event handlers. String fields start as Nothing, not as an empty
    ''' string.
    ''' </summary>
    Dim CodigoEnUso As String
    Dim FPag As String
    Dim FSer As String
    Dim CtrU As String
    ''' <summary>
    ''' Byte holds only 0 to 255. Assigning 256 or -1 raises an OverflowException at run time while
    ''' integer overflow checks are on, which is the default.
    ''' </summary>
    Dim CualCta As Byte
    Dim cog As String
    ''' <summary>
    ''' Long is 64-bit, unlike the 32-bit Integer fields around it.
    ''' </summary>
    Dim lh As Long
    Dim Ms As Integer
    ''' <summary>
    ''' R0 has the same 0 to 255 limit as CualCta.
    ''' </summary>
    Dim R0 As Byte
    Dim UltNum As Integer
    ''' <summary>
    ''' Decimal fields start at 0 and store base-10 fractions exactly. For example, 0.1D + 0.2D
    ''' equals 0.3D, while the same sum in Double gives 0.30000000000000004, so money totals built
    ''' from these do not drift.
    ''' </summary>
    Dim THSen As Decimal
    Dim THDob As Decimal
    Dim THMed As Decimal
    Dim Sldo As Decimal
    Dim TotBal() As String
    ''' <summary>
    ''' SByte is the only signed byte field here, with a range of -128 to 127, so it can carry
    ''' negative values that the Byte fields cannot.
    ''' </summary>
    Dim ModoEntry As SByte
    ''' <summary>
    ''' Nothing until sized. CTran on the next line is a separate Integer starting at 0, and no
    ''' bound ties the two together in these declarations.
    ''' </summary>
    Dim Trans() As Integer
    Dim CTran As Integer
    Dim TotSujRet As Decimal
    ''' <summary>
    ''' Inside this class an unqualified Max names this Decimal field, so the numeric maximum
    ''' function must be written as Math.Max.
    ''' </summary>
    Dim Max As Decimal
    Dim MaxO As Decimal
    Dim FIn As String
    Dim FFi As String
    Dim Fb As Integer
    ''' <summary>
    ''' Boolean fields start as False, so any check on them reads False until code sets them.
    ''' </summary>
    Dim Exen As Boolean
    Dim BOn As Boolean
    Dim bba As Integer
    Dim FlagStart As Boolean


    ''' <summary>
    ''' As a field rather than a local, line keeps its last value across method calls on this form
    ''' instance.
    ''' </summary>
    Dim line As String
    ''' <summary>
    ''' A MySqlConnector connection allows one open data reader at a time. A reader kept in this
    ''' field must be closed before another command runs on the same connection, or that command
    ''' throws an InvalidOperationException.
    ''' </summary>
    Dim reader As MySqlDataReader
End Class
