Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' Every control field is declared Friend WithEvents. Any method in the class with a Handles
    ''' clause naming one of them is connected when the field is assigned and disconnected if the
    ''' field is reassigned. Code elsewhere in the same assembly can also reach these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents PanelMainCKs As System.Windows.Forms.Panel
    Friend WithEvents lbPanPara As System.Windows.Forms.Label
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbc3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbc2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbc1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbCkPitch As System.Windows.Forms.Label
    Friend WithEvents lbCkFuentes As System.Windows.Forms.Label
    Friend WithEvents ub3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cb1 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelCk As System.Windows.Forms.Panel
    ''' <summary>
    ''' This object comes from gCursorLib, whose gCursor.eTextAutoFit enumeration also types the
    ''' TextAutoFit field below.
    ''' </summary>
    Friend WithEvents GCursorLabel As gCursorLib.gCursor
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ub4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelTal2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTal1 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents PanelTVis As System.Windows.Forms.Panel
    Friend WithEvents PanelTInv As System.Windows.Forms.Panel
    Friend WithEvents PanelTNo As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture2 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PanelAlinOn As System.Windows.Forms.Panel
    Friend WithEvents ub6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelCmd As System.Windows.Forms.Panel
    Friend WithEvents ub7 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ub8 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelMainComprobantes As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PanelCmdC As System.Windows.Forms.Panel
    Friend WithEvents ub10 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub11 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub14 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub15 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub13 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub12 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelAlinCOn As System.Windows.Forms.Panel
    Friend WithEvents ub16 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Picture6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Picture5 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PanelTcInv As System.Windows.Forms.Panel
    Friend WithEvents PanelTcNo As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PanelCompr As System.Windows.Forms.Panel
    Friend WithEvents cb2 As System.Windows.Forms.CheckBox
    Friend WithEvents lbCoPitch As System.Windows.Forms.Label
    Friend WithEvents lbCoFuentes As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents Label41 As Label
    Friend WithEvents PanelTcVis As Panel
    Friend WithEvents Label25 As Label
    Friend WithEvents ub9 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelB2 As Panel
    Friend WithEvents PanelB1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents lbMsj As Label
    Friend WithEvents ub17 As Infragistics.Win.Misc.UltraButton

    ''' <summary>
    ''' It has no initializer, so it stays Nothing until code assigns a control, and using a member
    ''' of it before then raises NullReferenceException.
    ''' </summary>
    Dim Source As Control
    ''' <summary>
    ''' It is a plain Integer field that starts at zero, and no range is enforced on it here.
    ''' </summary>
    Dim scrollDirection As Integer
    ''' <summary>
    ''' &amp;H115 is 277, the Windows message number for the vertical-scroll notification
    ''' (WM_VSCROLL), so sending it to a window scrolls it vertically. The wParam value then selects
    ''' the action, for example 0 for one line up and 1 for one line down.
    ''' </summary>
    Private Const WM_SCROLL As Integer = &H115

    ''' <summary>
    ''' Binds to the ANSI entry point SendMessageA in user32.dll and takes the window handle as a
    ''' 32-bit Integer, so a control's Handle must be converted to Integer before the call. The call
    ''' returns only after the target window has processed the message.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Object) As Integer

    ''' <summary>
    ''' Short covers only -32768 to 32767, so with integer overflow checks on, storing a larger
    ''' coordinate here raises OverflowException, unlike the Integer fields below.
    ''' </summary>
    Dim LP As Short, TP As Short
    ''' <summary>
    ''' These four Integer fields start at zero and, unlike LP and TP, accept any 32-bit value.
    ''' </summary>
    Dim pmrT As Integer
    Dim pmrL As Integer
    Dim pmrR As Integer
    Dim pmrO As Integer
    ''' <summary>
    ''' These six Integer fields are also zero until assigned and keep their values between method
    ''' calls because they are fields, not locals.
    ''' </summary>
    Dim Ln As Integer
    Dim Lm As Integer
    Dim Lz As Integer
    Dim lo As Integer
    Dim lq As Integer
    Dim lr As Integer
    Dim ps As Integer
    ''' <summary>
    ''' SByte holds only -128 to 127, so a result outside that range cannot be stored in vx without
    ''' an overflow.
    ''' </summary>
    Dim vx As SByte
    ''' <summary>
    ''' These Boolean flags start False and keep whatever value they are given for the life of the
    ''' form instance.
    ''' </summary>
    Dim Flgg As Boolean
    Dim Flgh As Boolean
    Dim Flgi As Boolean
    Dim Flg2 As Boolean

    ''' <summary>
    ''' This flag also starts False until set.
    ''' </summary>
    Dim PDir2 As Boolean
    ''' <summary>
    ''' No initializer is given, so this field holds its type's default value until something is
    ''' assigned.
    ''' </summary>
    Dim CkDatos As CkFileS
End Class
