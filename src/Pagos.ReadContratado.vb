Imports System.Data.OleDb
Imports MySqlConnector
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one contratados row for CodigoEnUso into the form and into shared fields, then sets
    ''' each payment-type combo and decides which withholding (tbR) and percentage (tbP) boxes the
    ''' user may edit. ReadContratado fills the values and selects the combo indexes. ResetOnOrOff
    ''' then applies the exemption and payment-type rules, calling VerifySiBloqueoRetencion once per
    ''' combo with the label placed in c and reading valx back. FlagStart is held True while the
    ''' fields are being filled. ShowCalendars separately turns FechaEnUso into the calendar's
    ''' active day and shows the panel.
    ''' </summary>
    Private Sub ReadContratado()
        ' Stays True for the whole load; the Catch clears it, and so does the last line of the
        ' method.
        FlagStart = True
        Try
            Dim TD As New DataTable
            Dim DR As DataRow

            ' Using disposes the connection, command and reader before any field is touched; TD
            ' keeps the loaded rows after they close.
            Using CONNECTIONx As MySqlConnection = New MySqlConnection(Database.GetMariaConString)
                CONNECTIONx.Open()

                Using cmdx As MySqlCommand = New MySqlCommand("SELECT * FROM contratados WHERE codigo=@codigo", CONNECTIONx)
                    ' CodigoEnUso is passed as a parameter rather than joined into the SQL text;
                    ' only the first returned row is used below.
                    cmdx.Parameters.AddWithValue("@codigo", CodigoEnUso)
                    Using drx As MySqlDataReader = cmdx.ExecuteReader
                        TD.Load(drx)

                    End Using

                End Using

            End Using

            ' With no row for the code, the form keeps its current values and the combo setup and
            ' ResetOnOrOff below are skipped.
            If TD.Rows.Count = 0 Then FlagStart = False : Return

            DR = TD.Rows(0)

            ' Each column is read behind an IsDBNull guard, so a database null becomes an empty
            ' string or 0 instead of failing on assignment.
            tbNombre.Text = If(IsDBNull(DR("cNombre")), "", DR("cNombre"))
            tbInicial.Text = If(IsDBNull(DR("cInicial")), "", DR("cInicial"))
            tbApePat.Text = If(IsDBNull(DR("cApePat")), "", DR("cApePat"))
            tbApeMat.Text = If(IsDBNull(DR("cApeMat")), "", DR("cApeMat"))
            cb1.Text = If(IsDBNull(DR("cDepartamento")), "", DR("cDepartamento"))
            cb2.Text = If(IsDBNull(DR("cProyecto")), "", DR("cProyecto"))
            cb3.Text = If(IsDBNull(DR("cCategoria")), "", DR("cCategoria"))
            THSen = If(IsDBNull(DR("cTipo1")), 0, DR("cTipo1"))
            THDob = If(IsDBNull(DR("cTipo2")), 0, DR("cTipo2"))
            THMed = If(IsDBNull(DR("cTipo3")), 0, DR("cTipo3"))
            ' FormatNumber with -1 digits uses the regional default number of decimals, so these
            ' values come out as culture-formatted text.
            CDF(1) = FormatNumber(If(IsDBNull(DR("cDedFija1")), 0, DR("cDedFija1")), -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            CDF(2) = FormatNumber(If(IsDBNull(DR("cDedFija2")), 0, DR("cDedFija2")), -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            CDF(3) = FormatNumber(If(IsDBNull(DR("cDedFija3")), 0, DR("cDedFija3")), -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            CDF(4) = FormatNumber(If(IsDBNull(DR("cDedFija4")), 0, DR("cDedFija4")), -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            CoDF(1) = If(IsDBNull(DR("cComDFi1")), "", DR("cComDFi1"))
            CoDF(2) = If(IsDBNull(DR("cComDFi2")), "", DR("cComDFi2"))
            CoDF(3) = If(IsDBNull(DR("cComDFi3")), "", DR("cComDFi3"))
            CoDF(4) = If(IsDBNull(DR("cComDFi4")), "", DR("cComDFi4"))
            Sldo = FormatNumber(If(IsDBNull(DR("cSueldo")), 0, DR("cSueldo")), -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' Slots 1 to 11 are loaded, but only slots 1 to 8 are applied to combos below.
            cPagId(1) = If(IsDBNull(DR("cPagoId1")), 0, DR("cPagoId1"))
            cPagId(2) = If(IsDBNull(DR("cPagoId2")), 0, DR("cPagoId2"))
            cPagId(3) = If(IsDBNull(DR("cPagoId3")), 0, DR("cPagoId3"))
            cPagId(4) = If(IsDBNull(DR("cPagoId4")), 0, DR("cPagoId4"))
            cPagId(5) = If(IsDBNull(DR("cPagoId5")), 0, DR("cPagoId5"))
            cPagId(6) = If(IsDBNull(DR("cPagoId6")), 0, DR("cPagoId6"))
            cPagId(7) = If(IsDBNull(DR("cPagoId7")), 0, DR("cPagoId7"))
            cPagId(8) = If(IsDBNull(DR("cPagoId8")), 0, DR("cPagoId8"))
            cPagId(9) = If(IsDBNull(DR("cPagoId9")), 0, DR("cPagoId9"))
            cPagId(10) = If(IsDBNull(DR("cPagoId10")), 0, DR("cPagoId10"))
            cPagId(11) = If(IsDBNull(DR("cPagoId11")), 0, DR("cPagoId11"))
            ' The withholding percentage is always shown with exactly two decimals.
            tbPorcRet.Text = FormatNumber(If(IsDBNull(DR("cPorcRet")), 0, DR("cPorcRet")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' Exen becomes True only when cExenCod is neither null nor empty.
            Exen = False
            If Not IsDBNull(DR("cExenCod")) Then
                If DR("cExenCod") <> "" Then Exen = True
            End If
            ' Disabling the code box after SetTbEnabledTrue keeps it locked, whatever that call
            ' enables.
            tbCodigo.Text = CodigoEnUso
            SetTbEnabledTrue()
            tbCodigo.Enabled = False

            tb01.Focus()
        Catch ex As Exception
            ' Any failure in the query or in reading the columns ends the load here, with
            ' FlagStart cleared and none of the combos set.
            MsgBox(ex.Message)
            FlagStart = False
            Return
        End Try

        lbCodigos.Visible = False
        ' These lines are outside the Try, so each cPagId value must be a valid index for its
        ' combo; SelectedIndex throws on an out-of-range value. Combo n drives the box numbered
        ' n+1, for example cbo01 with tbR02.
        cbo01.SelectedIndex = cPagId(1)
        ' Index above 38 disables the paired withholding box; ResetOnOrOff runs afterwards and
        ' reassigns Enabled on tbR02 to tbR09, so these settings are replaced.
        If cPagId(1) > 38 Then
            tbR02.Enabled = False
        Else
            tbR02.Enabled = True
        End If
        cbo02.SelectedIndex = cPagId(2)
        If cPagId(2) > 38 Then
            tbR03.Enabled = False
        Else
            tbR03.Enabled = True
        End If
        cbo03.SelectedIndex = cPagId(3)
        If cPagId(3) > 38 Then
            tbR04.Enabled = False
        Else
            tbR04.Enabled = True
        End If
        cbo04.SelectedIndex = cPagId(4)
        If cPagId(4) > 38 Then
            tbR05.Enabled = False
        Else
            tbR05.Enabled = True
        End If
        cbo05.SelectedIndex = cPagId(5)
        If cPagId(5) > 38 Then
            tbR06.Enabled = False
        Else
            tbR06.Enabled = True
        End If
        cbo06.SelectedIndex = cPagId(6)
        If cPagId(6) > 38 Then
            tbR07.Enabled = False
        Else
            tbR07.Enabled = True
        End If
        cbo07.SelectedIndex = cPagId(7)
        If cPagId(7) > 38 Then
            tbR08.Enabled = False
        Else
            tbR08.Enabled = True
        End If
        cbo08.SelectedIndex = cPagId(8)
        If cPagId(8) > 38 Then
            tbR09.Enabled = False
        Else
            tbR09.Enabled = True
        End If
        ' Must come after every combo index is set, because ResetOnOrOff reads each SelectedItem.
        ResetOnOrOff()
        FlagStart = False
    End Sub
    ''' <summary>
    ''' Works in three passes: exemption, blocked payment types, then percentage boxes. A later pass
    ''' can overwrite Enabled set by an earlier one, so the order of the passes decides the final
    ''' state.
    ''' </summary>
    Private Sub ResetOnOrOff()
        ' tbR01 is tied to no combo; only Exen can disable it.
        tbR01.Enabled = True
        ' Under exemption, the "Servicios Prestados Corp" label disables only the paired tbR, and
        ' any other label disables both tb and tbR. In the single-line If, both statements after
        ' Then run only when the condition holds.
        If Exen = True Then
            tbR01.Enabled = False
            If cbo01.SelectedItem = "Servicios Prestados Corp" Then tbR02.Enabled = False
            If cbo02.SelectedItem = "Servicios Prestados Corp" Then tbR03.Enabled = False
            If cbo03.SelectedItem = "Servicios Prestados Corp" Then tbR04.Enabled = False
            If cbo04.SelectedItem = "Servicios Prestados Corp" Then tbR05.Enabled = False
            If cbo05.SelectedItem = "Servicios Prestados Corp" Then tbR06.Enabled = False
            If cbo06.SelectedItem = "Servicios Prestados Corp" Then tbR07.Enabled = False
            If cbo07.SelectedItem = "Servicios Prestados Corp" Then tbR08.Enabled = False
            If cbo08.SelectedItem = "Servicios Prestados Corp" Then tbR09.Enabled = False
            If cbo01.SelectedItem <> "Servicios Prestados Corp" Then tb02.Enabled = False : tbR02.Enabled = False
            If cbo02.SelectedItem <> "Servicios Prestados Corp" Then tb03.Enabled = False : tbR03.Enabled = False
            If cbo03.SelectedItem <> "Servicios Prestados Corp" Then tb04.Enabled = False : tbR04.Enabled = False
            If cbo04.SelectedItem <> "Servicios Prestados Corp" Then tb05.Enabled = False : tbR05.Enabled = False
            If cbo05.SelectedItem <> "Servicios Prestados Corp" Then tb06.Enabled = False : tbR06.Enabled = False
            If cbo06.SelectedItem <> "Servicios Prestados Corp" Then tb07.Enabled = False : tbR07.Enabled = False
            If cbo07.SelectedItem <> "Servicios Prestados Corp" Then tb08.Enabled = False : tbR08.Enabled = False
            If cbo08.SelectedItem <> "Servicios Prestados Corp" Then tb09.Enabled = False : tbR09.Enabled = False
            ' Label32 is only made visible here, never hidden, so it stays shown once an exempt
            ' provider has been loaded.
            Label32.Visible = True
        End If

        ' VerifySiBloqueoRetencion reads the label from c and leaves its answer in valx, so c must
        ' be assigned just before each call. A box left open here stays disabled when Exen holds,
        ' so the exemption pass is kept. For example, cbo01
        ' showing "Dividendos" gives valx 9, and tbR02 is emptied and disabled.
        c = cbo01.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR02.Text = ""
            tbR02.Enabled = False
        Else
            tbR02.Enabled = Not Exen
        End If
        c = cbo02.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR03.Text = ""
            tbR03.Enabled = False
        Else
            tbR03.Enabled = Not Exen
        End If
        c = cbo03.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR04.Text = ""
            tbR04.Enabled = False
        Else
            tbR04.Enabled = Not Exen
        End If
        c = cbo04.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR05.Text = ""
            tbR05.Enabled = False
        Else
            tbR05.Enabled = Not Exen
        End If
        c = cbo05.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR06.Text = ""
            tbR06.Enabled = False
        Else
            tbR06.Enabled = Not Exen
        End If
        c = cbo06.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR07.Text = ""
            tbR07.Enabled = False
        Else
            tbR07.Enabled = Not Exen
        End If
        c = cbo07.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR08.Text = ""
            tbR08.Enabled = False
        Else
            tbR08.Enabled = Not Exen
        End If
        c = cbo08.SelectedItem
        VerifySiBloqueoRetencion()
        If valx = 9 Then
            tbR09.Text = ""
            tbR09.Enabled = False
        Else
            tbR09.Enabled = Not Exen
        End If

        ' The tbP boxes are only shown and enabled here, never hidden or disabled. A combo
        ' matching none of these labels leaves its tbP box as it was.
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP02.Visible = True
            tbP02.Enabled = True
        End If
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP03.Visible = True
            tbP03.Enabled = True
        End If
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP04.Visible = True
            tbP04.Enabled = True
        End If
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP05.Visible = True
            tbP05.Enabled = True
        End If
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP06.Visible = True
            tbP06.Enabled = True
        End If
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP07.Visible = True
            tbP07.Enabled = True
        End If
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP08.Visible = True
            tbP08.Enabled = True
        End If
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP09.Visible = True
            tbP09.Enabled = True
        End If

        ' The 480.6C dividend label opens the same percentage box as the 480.6B label above.
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP02.Visible = True
            tbP02.Enabled = True
        End If
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP03.Visible = True
            tbP03.Enabled = True
        End If
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP04.Visible = True
            tbP04.Enabled = True
        End If
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP05.Visible = True
            tbP05.Enabled = True
        End If
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP06.Visible = True
            tbP06.Enabled = True
        End If
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP07.Visible = True
            tbP07.Enabled = True
        End If
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP08.Visible = True
            tbP08.Enabled = True
        End If
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP09.Visible = True
            tbP09.Enabled = True
        End If

        ' "Regalías Ley 135" also fills the percentage box from vlp(3), replacing any text already
        ' in it.
        If cbo01.SelectedItem = "Regalías Ley 135" Then
            tbP02.Visible = True
            tbP02.Enabled = True
            tbP02.Text = vlp(3)
        End If
        If cbo02.SelectedItem = "Regalías Ley 135" Then
            tbP03.Visible = True
            tbP03.Enabled = True
            tbP03.Text = vlp(3)
        End If
        If cbo03.SelectedItem = "Regalías Ley 135" Then
            tbP04.Visible = True
            tbP04.Enabled = True
            tbP04.Text = vlp(3)
        End If
        If cbo04.SelectedItem = "Regalías Ley 135" Then
            tbP05.Visible = True
            tbP05.Enabled = True
            tbP05.Text = vlp(3)
        End If
        If cbo05.SelectedItem = "Regalías Ley 135" Then
            tbP06.Visible = True
            tbP06.Enabled = True
            tbP06.Text = vlp(3)
        End If
        If cbo06.SelectedItem = "Regalías Ley 135" Then
            tbP07.Visible = True
            tbP07.Enabled = True
            tbP07.Text = vlp(3)
        End If
        If cbo07.SelectedItem = "Regalías Ley 135" Then
            tbP08.Visible = True
            tbP08.Enabled = True
            tbP08.Text = vlp(3)
        End If
        If cbo08.SelectedItem = "Regalías Ley 135" Then
            tbP09.Visible = True
            tbP09.Enabled = True
            tbP09.Text = vlp(3)
        End If
    End Sub
    ''' <summary>
    ''' Compares the label in c with a fixed list and sets valx to 9 on a match, otherwise -1. The
    ''' reset to -1 comes first so a 9 from a previous call is not carried over. Every If is checked
    ''' with no early exit, and a match must be exact in characters and accents.
    ''' </summary>
    Private Sub VerifySiBloqueoRetencion()
        valx = -1
        If c = "Intereses Sección 1023.04 (no IRA)" Then valx = 9
        If c = "Intereses Sección 1023.05(b)" Then valx = 9
        If c = "Dividendos" Then valx = 9
        If c = "Div Sección 1112.01" Then valx = 9
        If c = "Condonacion de Deuda" Then valx = 9
        If c = "Regalías" Then valx = 9
        If c = "Energía Eléctrica" Then valx = 9
        If c = "Agua y Alcantarillado" Then valx = 9
        If c = "Cuotas de Colegiación" Then valx = 9
        If c = "Educación Continua para Prof y Oficios" Then valx = 9
        If c = "Cuota Mant Asoc Res Condominios" Then valx = 9
        If c = "Redito Bruto" Then valx = 9
        If c = "Otros Intereses" Then valx = 9
        If c = "Herramientas Virtuales y Technolog" Then valx = 9
    End Sub
    ''' <summary>
    ''' Resets the calendar info, styles the active day, sets the active day from FechaEnUso and
    ''' then shows the up1 panel.
    ''' </summary>
    Private Sub ShowCalendars()
        UltraCalendarInfo1.Reset()
        UltraCalendarLook1.ActiveDayAppearance.FontData.Bold = DefaultableBoolean.True
        UltraCalendarLook1.ActiveDayAppearance.ForeColor = Color.SpringGreen
        UltraCalendarLook1.ActiveDayAppearance.BackColor = Color.Transparent
        ' Moves the first four characters to the end: FechaEnUso "12345678" gives b "56781234" and
        ' valor "56/78/1234". A YYYYMMDD value therefore becomes MM/DD/YYYY text.
        b = Mid$(FechaEnUso, 5, 4) & Mid$(FechaEnUso, 1, 2) & Mid$(FechaEnUso, 3, 2)
        valor = Mid$(b, 1, 2) & "/" & Mid$(b, 3, 2) & "/" & Mid$(b, 5, 4)
        ' CDate parses valor with the current culture's date order, so the same text can read
        ' differently under another culture, and a string that is not a valid date throws.
        UltraCalendarInfo1.ActiveDay = UltraCalendarInfo1.GetDay(CDate(valor), True)
        ' Months are taken relative to the active day, one month before and one month after it,
        ' and each is made visible.
        UM1.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(-1)))
        UM3.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(1)))
        ' The panel is brought to the front before it is made visible, so it appears above the
        ' other controls. ub10 is enabled with it.
        up1.BringToFront()
        up1.Visible = True
        ub10.Enabled = True
    End Sub

End Class
