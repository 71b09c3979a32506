Imports System.IO
Imports System.Text
Imports MySqlConnector
Imports Infragistics.Win.UltraWinSchedule

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ReSize1 is enabled once the window handle exists and is switched off again at the end of
    ''' Pagos_Activated.
    ''' </summary>
    Private Sub Pagos_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on every activation, not only the first, so switching back to this form from another
    ''' window throws away any entry in progress and reloads all lists and the date.
    ''' </summary>
    Private Sub Pagos_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        UseForm = "Pagos"
        FlagStart = True

        CleanScr()

        FillDepProyCat()

        SetTbEnabledFalse()
        ' FillCombosDesp clears and refills cbo01 to cbo08, so it must come before FillComboNames;
        ' in the other order the preset selections would be lost, or setting them on empty combos
        ' would throw.
        FillCombosDesp()
        FillComboNames()
        ' Runs after CleanScr, which never touches tbFechaP, so the date written here is the one
        ' left on screen.
        ReadFechaLastPagos()

        CancelarEsc()

        ' CleanScr raised FlagStart and never lowers it; this is the only place during activation
        ' where it is cleared.
        FlagStart = False

        ReSize1.Enabled = False
        Flgv(2) = ""

        up1.Focus()
    End Sub


    Private Sub Pagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        FlagStart = True
        ' KeyPreview lets Pagos_KeyDown see Escape even while a child control has focus.
        Me.KeyPreview = True

        ' Places the code list directly under the code box, 20 pixels below its top edge.
        lbCodigos.Location = New Point(tbCodigo.Left, tbCodigo.Top + 20)
        up1.Location = New Point(127, 94)
        up3.Location = New Point(79, 6)
        ug3.Location = New Point(366, 138)
        ug4.Location = New Point(341, 448)

        ' Both calendar controls share one look object, so changing UltraCalendarLook1 restyles
        ' both at once.
        UM1.CalendarLook = UltraCalendarLook1
        UM3.CalendarLook = UltraCalendarLook1

        tbCodigo.AcceptsTab = True
        tbCodigo.Multiline = True

        lbCodigos.ColumnWidth = 300
        ListBox1.ColumnWidth = 100

        FlagStart = False
    End Sub

    Private Sub Pagos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then CancelarEsc()
    End Sub
    ''' <summary>
    ''' Gives each of the eight combos a different preset entry, from the first line of the list in
    ''' cbo01 to the eighth in cbo08; the list file must hold at least eight lines, or setting
    ''' SelectedIndex throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub FillComboNames()
        cbo01.SelectedIndex = 0
        cbo02.SelectedIndex = 1
        cbo03.SelectedIndex = 2
        cbo04.SelectedIndex = 3
        cbo05.SelectedIndex = 4
        cbo06.SelectedIndex = 5
        cbo07.SelectedIndex = 6
        cbo08.SelectedIndex = 7
    End Sub

    Private Sub FillCombosDesp()
        'Combo Despendios
        cbo01.Items.Clear()
        cbo02.Items.Clear()
        cbo03.Items.Clear()
        cbo04.Items.Clear()
        cbo05.Items.Clear()
        cbo06.Items.Clear()
        cbo07.Items.Clear()
        cbo08.Items.Clear()
        ' Each line of the file becomes one item in all eight combos, so they always offer the
        ' same entries in file order; an empty file leaves them empty, and a missing file makes
        ' the StreamReader throw out of Pagos_Activated.
        FileTemp = AppDir + "DratavioFiles\" + "TipoPagoList.sppr"
        Using reader As New StreamReader(FileTemp, System.Text.Encoding.UTF8)
            line = reader.ReadLine
            While Not line Is Nothing
                cbo01.Items.Add(line)
                cbo02.Items.Add(line)
                cbo03.Items.Add(line)
                cbo04.Items.Add(line)
                cbo05.Items.Add(line)
                cbo06.Items.Add(line)
                cbo07.Items.Add(line)
                cbo08.Items.Add(line)
                line = reader.ReadLine
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the three lists from DepList, ProyList and CatList; every department is kept, while
    ''' entries equal to the exact markers &amp;SNP and &amp;SNC are left out of the project and
    ''' category lists.
    ''' </summary>
    Private Sub FillDepProyCat()
        cb1.Items.Clear()
        cb1.Items.Clear()
        cb1.Items.Clear()
        cb1.Items.Clear()
        For i = 0 To DepList.Count - 1
            cb1.Items.Add(DepList(i))
        Next

        cb2.Items.Clear()
        For i = 0 To ProyList.Count - 1
            If ProyList(i) <> "&SNP" Then
                cb2.Items.Add(ProyList(i))
            End If
        Next

        cb3.Items.Clear()
        For i = 0 To CatList.Count - 1
            If CatList(i) <> "&SNC" Then
                cb3.Items.Add(CatList(i))
            End If
        Next
    End Sub

    Private Sub ReadFechaLastPagos()
        Using MyConA As New MySqlConnection(GetMariaConString())
            MyConA.Open()
            Using MyCmoA As New MySqlCommand("SELECT MAX(pFechaSer) AS UltFecha FROM pagos", MyConA)
                Using MyData As MySqlDataReader = MyCmoA.ExecuteReader()
                    ' MAX over an empty table returns a single NULL row, so both the no-row case
                    ' and the NULL case fall back to today's date.
                    If MyData.Read AndAlso Not IsDBNull(MyData.Item("UltFecha")) Then
                        ' The stored value is read as text in yyyyMMdd order and must hold at
                        ' least eight characters, or Substring throws; for 20230415, FechaEnUso
                        ' becomes 20230415 and tbFechaP shows 04/15/2023.
                        Dim x As String = MyData.Item("UltFecha").ToString
                        FechaEnUso = x.Substring(0, 4) + x.Substring(4, 4)
                        tbFechaP.Text = x.Substring(4, 2) + "/" + x.Substring(6, 2) + "/" + x.Substring(0, 4)
                    Else
                        FechaEnUso = Format(Now, "yyyyMMdd")
                        tbFechaP.Text = Format(Now, "MM/dd/yyyy")
                    End If
                End Using
            End Using
        End Using

        ' Only the year of FechaEnUso decides; for 20190315 the year 2019 is above 2018, so UC(7)
        ' becomes 10.00 and UC(8) 500, while any date in 2018 or earlier gives 7.00 and 1500.
        If CDbl(FechaEnUso.Substring(0, 4)) <= 2018 Then
            UC(7) = "7.00"
            UC(8) = "1500"
        Else
            UC(7) = "10.00"
            UC(8) = "500"
        End If
    End Sub
    ''' <summary>
    ''' Blanks every entry and total field, deselects the department, project and category lists,
    ''' and hides tbP02 to tbP09 along with Label32; it leaves tbFechaP and cbo01 to cbo08 alone and
    ''' exits with FlagStart still True, so the caller must reset it.
    ''' </summary>
    Private Sub CleanScr()
        FlagStart = True

        tbCodigo.Text = ""
        tbNombre.Text = ""
        tbInicial.Text = ""
        tbApePat.Text = ""
        tbApeMat.Text = ""
        tbPHS1.Text = ""
        tbPHS2.Text = ""
        tbPHD1.Text = ""
        tbPHD2.Text = ""
        tbPHM1.Text = ""
        tbPHM2.Text = ""
        tbHSR1.Text = ""
        tbHSR2.Text = ""
        tbHDR1.Text = ""
        tbHDR2.Text = ""
        tbHMR1.Text = ""
        tbHMR2.Text = ""
        tbTHS1.Text = ""
        tbTHS2.Text = ""
        tbTHD1.Text = ""
        tbTHD2.Text = ""
        tbTHM1.Text = ""
        tbTHM2.Text = ""
        tbTotHora.Text = ""
        tbTSp.Text = ""
        tb01.Text = ""
        tb02.Text = ""
        tb03.Text = ""
        tb04.Text = ""
        tb05.Text = ""
        tb06.Text = ""
        tb07.Text = ""
        tb08.Text = ""
        tb09.Text = ""
        tb13.Text = ""
        tb14.Text = ""
        tbTPagos.Text = ""
        tbDesc7.Text = ""
        tbPA1.Text = ""
        tbPA2.Text = ""
        tbPA3.Text = ""
        tbPA4.Text = ""
        tbTotPA.Text = ""
        tbDF1.Text = ""
        tbDF2.Text = ""
        tbDF3.Text = ""
        tbDF4.Text = ""
        tbTotDedFija.Text = ""
        tbDFDes1.Text = ""
        tbDFDes2.Text = ""
        tbDFDes3.Text = ""
        tbDFDes4.Text = ""
        tbPADes1.Text = ""
        tbPADes2.Text = ""
        tbPADes3.Text = ""
        tbPADes4.Text = ""
        tbCtaPA1.Text = ""
        tbCtaPA2.Text = ""
        tbCtaPA3.Text = ""
        tbCtaPA4.Text = ""
        tbCom.Text = ""
        tbCkNum.Text = ""
        mbFecImp.Text = ""
        tbTotPagNeto.Text = ""
        tbPNMasAdic.Text = ""
        tbTotPagoFinal.Text = ""
        tbR01.Text = ""
        tbR04.Text = ""
        tbR07.Text = ""
        tbR02.Text = ""
        tbR05.Text = ""
        tbR08.Text = ""
        tbR03.Text = ""
        tbR06.Text = ""
        tbR09.Text = ""
        tbGR1.Text = ""
        tbGR2.Text = ""
        tbPorcRet.Text = ""

        cb1.SelectedIndex = -1
        cb2.SelectedIndex = -1
        cb3.SelectedIndex = -1

        tbP02.Text = ""
        tbP03.Text = ""
        tbP04.Text = ""
        tbP05.Text = ""
        tbP06.Text = ""
        tbP07.Text = ""
        tbP08.Text = ""
        tbP09.Text = ""

        tbP02.Visible = False
        tbP03.Visible = False
        tbP04.Visible = False
        tbP05.Visible = False
        tbP06.Visible = False
        tbP07.Visible = False
        tbP08.Visible = False
        tbP09.Visible = False

        Label32.Visible = False
    End Sub
    ''' <summary>
    ''' Unlike CleanScr, this blanks only numeric fields, and only those whose value reads as zero;
    ''' descriptions, accounts, comment, check number and the combos keep their text.
    ''' </summary>
    Private Sub CleanScrWhenEdit()
        ' Val reads leading digits and returns 0 for empty or non-numeric text, so 0.00 and abc
        ' are both blanked, while 12abc reads as 12 and is kept.
        If Val(tbPHS1.Text) = 0 Then tbPHS1.Text = ""
        If Val(tbPHS2.Text) = 0 Then tbPHS2.Text = ""
        If Val(tbPHD1.Text) = 0 Then tbPHD1.Text = ""
        If Val(tbPHD2.Text) = 0 Then tbPHD2.Text = ""
        If Val(tbPHM1.Text) = 0 Then tbPHM1.Text = ""
        If Val(tbPHM2.Text) = 0 Then tbPHM2.Text = ""
        If Val(tbHSR1.Text) = 0 Then tbHSR1.Text = ""
        If Val(tbHSR2.Text) = 0 Then tbHSR2.Text = ""
        If Val(tbHDR1.Text) = 0 Then tbHDR1.Text = ""
        If Val(tbHDR2.Text) = 0 Then tbHDR2.Text = ""
        If Val(tbHMR1.Text) = 0 Then tbHMR1.Text = ""
        If Val(tbHMR2.Text) = 0 Then tbHMR2.Text = ""
        If Val(tbTHS1.Text) = 0 Then tbTHS1.Text = ""
        If Val(tbTHS2.Text) = 0 Then tbTHS2.Text = ""
        If Val(tbTHD1.Text) = 0 Then tbTHD1.Text = ""
        If Val(tbTHD2.Text) = 0 Then tbTHD2.Text = ""
        If Val(tbTHM1.Text) = 0 Then tbTHM1.Text = ""
        If Val(tbTHM2.Text) = 0 Then tbTHM2.Text = ""
        If Val(tbTotHora.Text) = 0 Then tbTotHora.Text = ""
        If Val(tbTSp.Text) = 0 Then tbTSp.Text = ""
        If Val(tb01.Text) = 0 Then tb01.Text = ""
        If Val(tb02.Text) = 0 Then tb02.Text = ""
        If Val(tb03.Text) = 0 Then tb03.Text = ""
        If Val(tb04.Text) = 0 Then tb04.Text = ""
        If Val(tb05.Text) = 0 Then tb05.Text = ""
        If Val(tb06.Text) = 0 Then tb06.Text = ""
        If Val(tb07.Text) = 0 Then tb07.Text = ""
        If Val(tb08.Text) = 0 Then tb08.Text = ""
        If Val(tb09.Text) = 0 Then tb09.Text = ""
        If Val(tbTPagos.Text) = 0 Then tbTPagos.Text = ""
        If Val(tbDesc7.Text) = 0 Then tbDesc7.Text = ""
        If Val(tbPA1.Text) = 0 Then tbPA1.Text = ""
        If Val(tbPA2.Text) = 0 Then tbPA2.Text = ""
        If Val(tbPA3.Text) = 0 Then tbPA3.Text = ""
        If Val(tbPA4.Text) = 0 Then tbPA4.Text = ""
        If Val(tbTotPA.Text) = 0 Then tbTotPA.Text = ""
        If Val(tbDF1.Text) = 0 Then tbDF1.Text = ""
        If Val(tbDF2.Text) = 0 Then tbDF2.Text = ""
        If Val(tbDF3.Text) = 0 Then tbDF3.Text = ""
        If Val(tbDF4.Text) = 0 Then tbDF4.Text = ""
        If Val(tbTotDedFija.Text) = 0 Then tbTotDedFija.Text = ""
        If Val(tbTotPagNeto.Text) = 0 Then tbTotPagNeto.Text = ""
        If Val(tbPNMasAdic.Text) = 0 Then tbPNMasAdic.Text = ""
        If Val(tbTotPagoFinal.Text) = 0 Then tbTotPagoFinal.Text = ""
        If Val(tbGR1.Text) = 0 Then tbGR1.Text = ""
        If Val(tbGR2.Text) = 0 Then tbGR2.Text = ""
        If Val(tb13.Text) = 0 Then tb13.Text = ""
        If Val(tb14.Text) = 0 Then tb14.Text = ""
        If Val(tbPorcRet.Text) = 0 Then tbPorcRet.Text = ""
        If Val(tbR01.Text) = 0 Then tbR01.Text = ""
        If Val(tbR02.Text) = 0 Then tbR02.Text = ""
        If Val(tbR03.Text) = 0 Then tbR03.Text = ""
        If Val(tbR04.Text) = 0 Then tbR04.Text = ""
        If Val(tbR05.Text) = 0 Then tbR05.Text = ""
        If Val(tbR06.Text) = 0 Then tbR06.Text = ""
        If Val(tbR07.Text) = 0 Then tbR07.Text = ""
        If Val(tbR08.Text) = 0 Then tbR08.Text = ""
        If Val(tbR09.Text) = 0 Then tbR09.Text = ""
    End Sub

End Class
