Imports System.Threading.Thread
Imports System.Diagnostics.Process
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileSystem
Imports Microsoft.VisualBasic.Strings
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip
Imports Newtonsoft.Json
Imports MySqlConnector

''' <summary>
''' Main menu form shown inside MdiMain. The Shown handler and RefreshMain load data into the labels
''' and the recent-companies grid, mostly from shared globals (UC, CompanyInUse, CompOn, answer).
''' Each menu tile is an image plus a caption label, and both route to the same MdiMain method.
''' Tiles that need administrator rights check AdministratorRole first.
''' </summary>
Public Class MainScreen
    ''' <summary>
    ''' Backing table for the recent-companies grid. SetCompaniasPrevias rebuilds its columns and
    ''' rows on every call, so the same DataTable instance stays bound to ug1 for the life of the
    ''' form.
    ''' </summary>
    Dim mruTable As New DataTable("Table")
    ''' <summary>
    ''' Holds the last row that SetCompaniasPrevias added. The loop reassigns this public field on
    ''' every pass, so it ends up pointing at row 15 of the padding.
    ''' </summary>
    Public row As DataRow = mruTable.NewRow()
    Private mCurrentCell As Point = New Point(-1, -1)

    ''' <summary>
    ''' The designer call must run first because nothing below it can touch a control until
    ''' InitializeComponent has created them.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Shared globals valx and valy are set here on every construction, so a new MainScreen
        ' always puts them back to 280 and 50.
        valx = 280
        valy = 50
        ' AutoScroll is turned off here, after the designer's AutoScrollMargin has been applied.
        Me.AutoScroll = False
    End Sub

    ''' <summary>
    ''' Runs once, when the form is first displayed, after Load has set FlagStart. It fills the
    ''' header, the recent-company list and, unless answer is 156, the company block and the counts.
    ''' It then clears FlagStart.
    ''' </summary>
    Private Sub MainScreen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        MdiMain.ToolStripComents.Text = ""
        ' The caption depends only on SessionRole. Any non-admin role shows the login name instead
        ' of the fixed administrator text.
        If Database.SessionRole = Database.UserRole.admin Then
            lbQuienUsa.Text = "ADMINISTRADOR  -   (botón en Mantenimiento)"
        Else
            lbQuienUsa.Text = "USUARIO: " & Database.SessionUser
        End If

        ' El label "COMPANIA DE PRUEBA" solo se muestra si el usuario está conectado a una
        ' compañía cuya DB sea aimdiag_* (i.e., CompanyInUse tiene prefijo aimdiag_).
        lbPrueba.Visible = CompOn AndAlso If(CompanyInUse, "").StartsWith("aimdiag_", StringComparison.OrdinalIgnoreCase)

        ' The recent-company list is filled in every case, even when answer is 156 and the rest of
        ' the screen is left empty.
        Call SetCompaniasPrevias()
        ' When answer is 156, the authorized-user label, the company address block and the
        ' lower-left counts stay at their designer defaults ("Ninguna" and ".").
        If answer = 156 Then
        Else
            Dim FullName As String = Database.GetFullName(Database.SessionUser)
            lbAutorizado.Text = FullName
            Call SetCompanyData()
            Call GetInfoForLowerLeftDialog()
        End If
        ' FlagStart is True from Load until this point. RefreshMain uses the same True-then-False
        ' bracket, so other code can tell when the main screen is still being filled.
        FlagStart = False
        Me.Text = "Pantalla Principal"
    End Sub

    ''' <summary>
    ''' Runs before Shown. FlagStart goes up here and Shown takes it down.
    ''' </summary>
    Private Sub MainScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FlagStart = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Full repaint of the screen for the current company. It blanks the labels first, so fields
    ''' missing from the new company don't keep the old company's text. Then it reloads, in order,
    ''' the MRU grid, the address block and the lower-left counts, and finally titles the form with
    ''' the company name.
    ''' </summary>
    Public Sub RefreshMain()
        FlagStart = True
        Call clearScr()
        Call SetCompaniasPrevias()
        Call SetCompanyData()
        Call GetInfoForLowerLeftDialog()
        Me.Text = UC(0)
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Puts the address labels back to their empty state. "Ninguna" in lb01 is the same placeholder
    ''' the designer shows before any company is loaded.
    ''' </summary>
    Public Sub clearScr()
        lb01.Text = "Ninguna"
        lb02.Text = ""
        lb03.Text = ""
        lb04.Text = ""
        lb06.Text = ""
        MdiMain.ToolStripComents.Text = ""
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Copies the company record held in the shared UC array into the address labels. Indices 0, 1
    ''' and 2 are the name and the two address lines, 3 and 4 come before the zip, 5 is the zip and
    ''' 15 is the phone.
    ''' </summary>
    Public Sub SetCompanyData()
        MdiMain.Text = My.Application.Info.ProductName
        lb01.Text = UC(0)
        lb02.Text = UC(1)
        lb03.Text = UC(2)
        ' b, b1 and c are shared variables. The zip in UC(5) goes into b and is passed to
        ' ZipSeparate, and the code that follows reads b and b1 as the two zip parts.
        b = UC(5)
        ZipSeparate(b)
        c = UC(3) & " " & UC(4) & " "
        If b1 <> "" Then
            ' For example, with UC(3)="San Juan", UC(4)="PR", b="00901" and b1="1234", lb04 reads
            ' "San Juan PR 00901-1234". If b1 is empty, the dash is dropped and lb04 reads "San
            ' Juan PR 00901".
            b = c & b & "-" & b1
        Else
            b = c & b
        End If
        lb04.Text = b
        ' The phone is passed through FormatTel with mode 1 rather than shown raw.
        lb06.Text = FormatTel(UC(15), 1)
        Me.Text = UC(0)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds the recent-companies grid. It styles ug1 as a read-only, headerless list, binds 15
    ''' blank rows, and then overwrites the top rows with entries from MRU_Manager. Column 0 holds
    ''' the display name and column 1 the database name, which is later used as the key for opening
    ''' or removing a company.
    ''' </summary>
    Public Sub SetCompaniasPrevias()
        With ug1
            .BringToFront()
            .Visible = True
            With .DisplayLayout
                With .Bands(0)
                    .HeaderVisible = False
                    .ColHeadersVisible = False
                End With
                .ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
                .ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
                .Override.AllowUpdate = DefaultableBoolean.False
                .Override.RowSelectors = DefaultableBoolean.False
                .Override.RowAppearance.BackColor = System.Drawing.Color.Transparent
                .Override.BorderStyleCell = UIElementBorderStyle.None
                .Override.BorderStyleRow = UIElementBorderStyle.None
                .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            End With
            ' Clearing columns as well as rows lets this method run again on the same table (from
            ' RefreshMain, Ug1ClearGrid or after an MRU change) without adding duplicate columns.
            mruTable.Columns.Clear()
            mruTable.Rows.Clear()
            mruTable.Columns.Add(New DataColumn("DESCRIPCION", GetType(String)))
            mruTable.Columns.Add(New DataColumn("PATH", GetType(String)))
            ' The grid always shows exactly 15 rows. Rows with no MRU entry keep an empty PATH,
            ' and ug1_MouseDown and the tooltip ignore those rows.
            For r As Integer = 1 To 15
                row = mruTable.NewRow()
                row("DESCRIPCION") = ""
                row("PATH") = ""
                mruTable.Rows.Add(row)
            Next
            .DataSource = mruTable
            .DataBind()
            .Refresh()
            Try
                ' The query is scoped to the logged-in user and tenant from LoginScreen. The
                ' company in use is passed as a third argument.
                Dim dtMRU As DataTable = MRU_Manager.ObtenerCompaniasRecientes(LoginScreen.UsuarioActual, LoginScreen.TenantActual, CompanyInUse)
                ' The entries are capped at the grid's 15 rows. With 20 MRU entries, cantidad is
                ' 14 and rows 0 to 14 are filled. With 3 entries it is 2. With 0 entries it is -1,
                ' so the loop does not run.
                Dim cantidad As Integer = Math.Min(dtMRU.Rows.Count, .Rows.Count) - 1
                For i As Integer = 0 To cantidad
                    .Rows(i).Cells(0).Value = dtMRU.Rows(i).Item("display_name").ToString()
                    .Rows(i).Cells(1).Value = dtMRU.Rows(i).Item("db_name").ToString()
                Next
                ' When the list is empty, row 0 reads "Ninguna" but its PATH stays blank, so
                ' clicking it does nothing.
                If dtMRU.Rows.Count = 0 Then .Rows(0).Cells(0).Value = "Ninguna"
            Catch ex As Exception
                ' On any error the grid keeps the 15 blank rows, shows "Ninguna" in the first row,
                ' and reports the message with the caption "SP27".
                .Rows(0).Cells(0).Value = "Ninguna"
                System.Windows.Forms.MessageBox.Show("Error cargando MRU:" & vbCrLf & ex.Message, "SP27")
            End Try
            ' Clearing the active cell and row stops the first row from appearing selected after
            ' the rebind.
            .ActiveCell = Nothing
            .ActiveRow = Nothing
            .TabStop = False
        End With
    End Sub

    ''' <summary>
    ''' Shows the hidden PATH value (the database name) as a tooltip for the row under the mouse. It
    ''' returns early when the element is not inside a row or the row is one of the blank padding
    ''' rows.
    ''' </summary>
    Private Sub UltraGrid1_MouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles ug1.MouseEnterElement
        Dim row As UltraGridRow = CType(e.Element.GetContext(GetType(UltraGridRow)), UltraGridRow)
        If row Is Nothing Then Exit Sub
        Dim ToolTipInfo1 As UltraToolTipInfo
        ToolTipInfo1 = New UltraToolTipInfo(row.Cells(1).Text, ToolTipImage.Info, "", DefaultableBoolean.True)
        If Trim(row.Cells(1).Text) = "" Then Exit Sub
        Me.UltraToolTipManager1.SetUltraToolTip(ug1, ToolTipInfo1)
        UltraToolTipManager1.ShowToolTip(ug1)
    End Sub

    ''' <summary>
    ''' The tooltip is hidden whenever the mouse leaves any grid element, so it never outlives the
    ''' row that produced it.
    ''' </summary>
    Private Sub UltraGrid1_MouseLeaveElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles ug1.MouseLeaveElement
        UltraToolTipManager1.HideToolTip()
    End Sub

    Private Sub ug1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ug1.MouseEnter
        Call MouseEnterProc()
    End Sub

    Private Sub ug1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ug1.MouseLeave
        Call MouseLeaveProc()
    End Sub

    ''' <summary>
    ''' Entering the panel background puts the default cursor back. This covers the case where the
    ''' mouse leaves a tile straight onto the panel.
    ''' </summary>
    Private Sub UltraPanel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraPanel1.MouseEnter
        Call MouseLeaveProc()
    End Sub

    ''' <summary>
    ''' Fills the lower-left summary box. The active and inactive counts come from the globals
    ''' TotEmpActive and TotEmpInactive. The latest payment date and latest payment code are read
    ''' from the company's MySQL pagos table.
    ''' </summary>
    Public Sub GetInfoForLowerLeftDialog()
        ' 1. Reseteamos las etiquetas a sus valores por defecto
        lb1.Text = "No hay Nóminas"
        lb2.Text = TotEmpActive
        lb3.Text = TotEmpInactive
        lb4.Text = ""

        ' With no company open, the default texts set just above remain, and the database is not
        ' touched.
        If CompOn = False Then Exit Sub

        Try
            ' 2. Conexión directa a MySQL
            Using conn As New MySqlConnection(Database.GetMariaConString())
                ' The connection is wrapped in Using, so it is closed even when one of the throws
                ' below jumps to the catch.
                conn.Open()

                ' --- A) OBTENER LA FECHA MÁS RECIENTE ---
                Dim sqlMaxFecha As String = "SELECT MAX(pFechaSer) AS FechaMayor FROM pagos;"
                Dim fechaCruda As String = ""

                ' MAX over pFechaSer returns one row even when the table is empty. The value is
                ' then NULL, which is why the IsDBNull check is needed.
                Using cmdFecha As New MySqlCommand(sqlMaxFecha, conn)
                    Using reader = cmdFecha.ExecuteReader()
                        If reader.Read() AndAlso Not reader.IsDBNull(reader.GetOrdinal("FechaMayor")) Then
                            fechaCruda = reader("FechaMayor").ToString()
                        Else
                            ' Throwing here is how "no payments" reaches the catch. lb1 keeps "No
                            ' hay Nóminas" and lb4 stays blank.
                            Throw New Exception("No hay pagos.")
                        End If
                    End Using
                End Using

                ' The raw date text is converted by FechaInvertBackE and stored in the shared
                ' Variables.f before it is shown in lb1.
                Variables.f = FechaInvertBackE(fechaCruda)

                ' --- B) OBTENER EL CÓDIGO DEL PAGO MÁS RECIENTE ---
                Dim sqlUltimoCodigo As String = "SELECT codigo FROM pagos ORDER BY pId DESC LIMIT 1;"

                ' The code is taken from the row with the highest pId. That is the latest inserted
                ' payment, which need not be the payment that holds the latest pFechaSer date.
                Using cmdCodigo As New MySqlCommand(sqlUltimoCodigo, conn)
                    Using reader = cmdCodigo.ExecuteReader()
                        If reader.Read() Then
                            Variables.ib = reader("codigo").ToString()
                        Else
                            Throw New Exception("No hay pagos.")
                        End If
                    End Using
                End Using

            End Using

            ' 3. Actualizamos la Interfaz (UI)
            lb1.Text = Variables.f
            ' The counts are written again on success. If anything failed earlier, the values set
            ' at the top of the method stay on screen.
            lb2.Text = TotEmpActive
            lb3.Text = TotEmpInactive
            lb4.Text = Variables.ib

        Catch
            ' Si falla, salimos discretamente y dejamos los valores por defecto
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Unbinds ug1 and drops its saved layouts before rebuilding it. The rebuilt grid therefore
    ''' starts from the styling in SetCompaniasPrevias and not from leftover band settings.
    ''' </summary>
    Public Sub Ug1ClearGrid()
        With ug1
            .DataSource = Nothing
            .ResetLayouts()
        End With
        Call SetCompaniasPrevias()
    End Sub

    ''' <summary>
    ''' Fires once for each row bound. Each call hides column 1 (PATH), so the key column stays
    ''' hidden after every rebind. The empty catch covers any call made before the band has its
    ''' columns.
    ''' </summary>
    Private Sub ug1_InitializeRow(ByVal sender As Object, ByVal e As EventArgs) Handles ug1.InitializeRow
        Try
            With ug1.DisplayLayout
                With .Bands(0)
                    .Columns(1).Hidden = True
                End With

            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles clicks on the MRU grid. A right-click asks for confirmation and removes the entry. A
    ''' left-click switches to that company unless it is already in use.
    ''' </summary>
    Private Sub ug1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ug1.MouseDown
        Dim handler As UIElement = ug1.DisplayLayout.UIElement.ElementFromPoint(e.Location)
        If handler Is Nothing Then Exit Sub
        Dim cell As UltraGridCell = TryCast(handler.SelectableItem, UltraGridCell)
        If cell Is Nothing Then Exit Sub
        Dim cellText As String = cell.Row.Cells(1).Text.Trim()
        ' Padding rows and the "Ninguna" row have a blank PATH, so clicks on them are ignored.
        If String.IsNullOrWhiteSpace(cellText) Then Exit Sub

        ug1.ActiveRow = cell.Row
        ' Shared c and b receive the display name and database name of the clicked row before any
        ' dialog opens.
        c = cell.Row.Cells(0).Text
        b = cellText

        ' ErrMsgDialog picks its text from MsgId and leaves the user's choice in the shared
        ' answer. Only answer = 1 ("De la Lista") goes on to the delete.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MsgId = "BorrarDeMRU"
            ErrMsgDialog.ShowDialog()
            If answer = 1 Then
                Try
                    MRU_Manager.EliminarCompaniaReciente(cellText)
                    Call Me.SetCompaniasPrevias()   ' Refrescar el grid
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show("Error eliminando compañía del MRU:" & vbCrLf & ex.Message, "SP27")
                End Try
            End If
            Exit Sub
        End If

        ' Click izquierdo: abrir la compañía seleccionada (si no es la que ya está en uso)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The comparison ignores case, so clicking the current company, in any casing, is a
            ' no-op.
            If cellText.Equals(CompanyInUse, StringComparison.OrdinalIgnoreCase) Then Exit Sub
            Dim saveDb As String = CompanyInUse

            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Application.UseWaitCursor = True

                ' When UpdatePreviaComp reports failure, CompanyInUse is left unchanged. The Exit
                ' Sub inside Try still runs Finally, so the wait cursor is cleared.
                Dim successful As Boolean = FilesDef.UpdatePreviaComp(cellText)

                If Not successful Then
                    Exit Sub
                End If

                ' CompanyInUse and FileToOpen are both set before SetUpOpeningForms runs, so
                ' MdiMain opens the newly chosen database.
                CompanyInUse = cellText
                FileToOpen = cellText

                Dim mdi As MdiMain = TryCast(Me.MdiParent, MdiMain)
                If mdi Is Nothing Then Exit Sub
                mdi.SetUpOpeningForms()

                ' Refrescar el grid MRU
                If CompOn Then
                    ' The list is rebuilt only when CompOn shows that a company actually opened,
                    ' which brings the new company's MRU order onto the screen.
                    Me.SetCompaniasPrevias()
                    Me.ug1.Refresh()
                    Me.Focus()
                End If
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Error abriendo compañía:" & vbCrLf & ex.Message, "SP27")
            Finally
                ' The wait cursor is turned off on every path, including the early exits and the
                ' error path.
                Application.UseWaitCursor = False
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub


    ' ============================================================================
    '           CONTRATADOS EN GENERAL
    ' ============================================================================

    Private Sub PictureBox01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The image tiles get their Click handlers through AddHandler in the designer. The caption
        ' labels use Handles clauses. Each tile works only while this form sits inside an MdiMain,
        ' and otherwise the click is ignored.
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConContratados()
    End Sub

    Private Sub LbPicture01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture01.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConContratados()
    End Sub

    ' ============================================================================
    '           NOMINAS
    ' ============================================================================

    Private Sub PictureBox02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConNominas()
    End Sub

    Private Sub LbPicture02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture02.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConNominas()
    End Sub


    ' ============================================================================
    '           IMPRESION DE CHEQUES Y COMPROBANTES DE PAGO
    ' ============================================================================

    Private Sub PictureBox03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.ImprimirCksComprobantes()
    End Sub

    Private Sub LbPicture03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture03.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.ImprimirCksComprobantes()
    End Sub

    ' ============================================================================
    '           CONTRIBUCIONES
    ' ============================================================================

    Private Sub PictureBox04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConContribuciones()
    End Sub

    Private Sub LbPicture04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture04.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConContribuciones()
    End Sub

    ' ============================================================================
    '           INFORMES
    ' ============================================================================

    Private Sub PictureBox05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' FlagM is set to 100 before the MdiParent check, so it changes even when the form is not
        ' hosted. The reports screen is opened through MdiMain afterwards.
        FlagM = 100
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConInformes()
    End Sub

    Private Sub LbPicture05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture05.Click
        FlagM = 100
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.TrabajarConInformes()
    End Sub

    ' ============================================================================
    '           PAGOS TRABAJADOS
    ' ============================================================================

    Private Sub PictureBox06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.MostrarPagosTrabajados()
    End Sub

    Private Sub LbPicture06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture06.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.MostrarPagosTrabajados()
    End Sub

    ' ============================================================================
    '           PAGOS POR CONTRATADO
    ' ============================================================================

    Private Sub PictureBox07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.MostrarPagosPorContratado()
    End Sub

    Private Sub LbPicture07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture07.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.MostrarPagosPorContratado()
    End Sub

    ' ============================================================================
    '           TOTAL PAGOS POR FECHA
    ' ============================================================================

    Private Sub PictureBox08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.MostrarTotPagosFecha()
    End Sub

    Private Sub LbPicture08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture08.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.MostrarTotPagosFecha()
    End Sub

    ' ============================================================================
    '           EXPORTAR A QUICKBOOKS
    ' ============================================================================

    Private Sub PictureBox09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.ExportarQuickbooks()
    End Sub

    Private Sub LbPicture09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture09.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.ExportarQuickbooks()
    End Sub

    ' ============================================================================
    '           PROCESAR FORMAS 480X
    ' ============================================================================

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.Formas480x()
    End Sub

    Private Sub LbPicture10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture10.Click
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.Formas480x()
    End Sub

    ' ============================================================================
    '           VISIT US
    ' ============================================================================

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the address in the default web browser.
        AbrirDireccion("http://www.zenvoriooration.org")
    End Sub

    Private Sub LbPicture11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture11.Click
        AbrirDireccion("http://www.zenvoriooration.org")
    End Sub

    ' ============================================================================
    '           QUE HAY DE NUEVO?
    ' ============================================================================

    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the default instance of QueHayDeNuevo as a modal dialog.
        QueHayDeNuevo.ShowDialog()
    End Sub

    Private Sub LbPicture12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbPicture12.Click
        QueHayDeNuevo.ShowDialog()
    End Sub

    ' ============================================================================
    '           RECONSTRUIR Y VERIFICAR BASE DE DATOS
    ' ============================================================================

    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' AdministratorRole reports a refusal by setting answer to 99.
        AdministratorRole()
        If answer = 99 Then
            ' answer is reset to 0 so the 99 does not linger in the shared variable for the next
            ' screen that reads it.
            answer = 0
            Exit Sub
        End If
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.ReconstruirBaseDatos()
    End Sub

    Private Sub LbPicture13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBPicture13.Click
        AdministratorRole()
        If answer = 99 Then
            answer = 0
            Exit Sub
        End If
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.ReconstruirBaseDatos()
    End Sub

    ' ============================================================================
    '           ORDENAR USUARIOS, COMPANIAS Y BACKUPS
    ' ============================================================================

    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdministratorRole()
        If answer = 99 Then
            answer = 0
            Exit Sub
        End If
        ' FlagM is set to 1 before OrdenarComp is shown. The form is modal, with this window as
        ' owner, and Using disposes it when it closes.
        FlagM = 1
        Using Ocf As New OrdenarComp
            Ocf.ShowDialog(Me)
        End Using
    End Sub

    Private Sub LbPicture14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPicture14.Click
        AdministratorRole()
        If answer = 99 Then
            answer = 0
            Exit Sub
        End If
        FlagM = 1
        Using Ocf As New OrdenarComp
            Ocf.ShowDialog(Me)
        End Using
    End Sub

    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdministratorRole()
        If answer = 99 Then
            answer = 0
            Exit Sub
        End If
        ' FlagM is set to 2 before BackupRestore runs in MdiMain.
        FlagM = 2
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.BackupRestore()
    End Sub

    Private Sub LbPicture15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPicture15.Click
        AdministratorRole()
        If answer = 99 Then
            answer = 0
            Exit Sub
        End If
        FlagM = 2
        Dim f As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If f Is Nothing Then Exit Sub
        f.BackupRestore()
    End Sub

    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        ' Re-login launches the batch file and then releases the server-side session. It does both
        ' before Application.Exit, because the release has to happen while the application is
        ' still running.
        System.Diagnostics.Process.Start("C:\Zenvorio\Dratavio.spsc\al.bat")
        ' Liberamos la sesión server-side antes de cerrar la aplicación.
        Database.ReleaseUserSession()
        Application.Exit()
    End Sub

    Private Sub lbPicture16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPicture16.Click
        System.Diagnostics.Process.Start("C:\Zenvorio\Dratavio.spsc\al.bat")
        ' Liberamos la sesión server-side antes de cerrar la aplicación.
        Database.ReleaseUserSession()
        Application.Exit()
    End Sub

    ' =================================================================================
    '           MOUSE ENTER & LEAVE
    ' =================================================================================
    Private Sub Picture_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseEnter
        ' Besides PictureBox16, this handler also receives every image tile, through the
        ' AddHandler calls in the designer.
        Call MouseEnterProc()
    End Sub

    Private Sub Picture_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseLeave
        Call MouseLeaveProc()
    End Sub
    ''' <summary>
    ''' The hand cursor is set on the whole form, not on the control that raised the event.
    ''' MouseLeaveProc is therefore needed to put it back.
    ''' </summary>
    Private Sub MouseEnterProc()
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub MouseLeaveProc()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The caption labels share the same hand/default cursor behaviour as their images, so each
    ''' label and its image act as one clickable tile.
    ''' </summary>
    Private Sub LbPicture_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        LbPicture01.MouseEnter, LbPicture02.MouseEnter, LbPicture03.MouseEnter, LbPicture04.MouseEnter, LbPicture07.MouseEnter _
        , LbPicture08.MouseEnter, LbPicture09.MouseEnter, LbPicture05.MouseEnter, LbPicture06.MouseEnter, LbPicture10.MouseEnter _
        , LbPicture11.MouseEnter, LbPicture12.MouseEnter, LBPicture13.MouseEnter, lbPicture14.MouseEnter, lbPicture15.MouseEnter _
        , lbPicture16.MouseEnter
        Call MouseEnterProc()
    End Sub

    Private Sub LbPicture_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        LbPicture01.MouseLeave, LbPicture02.MouseLeave, LbPicture03.MouseLeave, LbPicture04.MouseLeave, LbPicture07.MouseLeave _
        , LbPicture08.MouseLeave, LbPicture09.MouseLeave, LbPicture05.MouseLeave, LbPicture06.MouseLeave, LbPicture10.MouseLeave _
        , LbPicture11.MouseLeave, LbPicture12.MouseLeave, LBPicture13.MouseLeave, lbPicture14.MouseLeave, lbPicture15.MouseLeave _
        , lbPicture16.MouseLeave
        Call MouseLeaveProc()
    End Sub

End Class
