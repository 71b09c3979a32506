Imports ObvaVex
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports System.Text.Json
Imports System.Security.Cryptography
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Gnostice.PDFOne.PDFPrinter
Imports Gnostice.PDFOne
Imports System.Runtime.InteropServices
Imports MySqlConnector
Imports GarnoLix.S480
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinEditors
Imports System.Windows.Forms
Imports System.Data.SqlServerCe

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>Serial of the current return, the one it replaces, and the serial read for the code.</summary>
    Dim NumSerieActual As String = ""
    Dim NumSerieAnterior As String = ""
    Dim NumControlLeido As String = ""

    ''' <summary>
    ''' Call once per record, after the per-record T* amounts are set. Each call adds them again, so
    ''' a second call for the same record counts it twice. The service totals follow the rows the
    ''' record's block prints: when valor13 is non-empty, only the exempt service totals take part;
    ''' otherwise TSPrest (Serv Prest Ind) goes to TTSPrest and TSPrestC (Serv Prest Corp) to
    ''' TTSPrestC, whatever the payee's type.
    ''' </summary>
    Public Sub SumarGTotales4806()
        If valor13 <> "" Then
            TTSerIExen = TTSerIExen + TSerIExen
            TTSerCExen = TTSerCExen + TSerCExen
        Else
            TTSPrest = TTSPrest + TSPrest
            TTSPrestC = TTSPrestC + TSPrestC
        End If
        TTComision = TTComision + TComision

        TTRenta = TTRenta + TRenta

        TTDiv = TTDiv + TDiv

        TTDiv15 = TTDiv15 + TDiv15

        TTDistSoci = TTDistSoci + TDistSoci

        TTOtrPag = TTOtrPag + TOtrPag

        TTRedBruto = TTRedBruto + TRedBruto

        TTPagInd = TTPagInd + TPagInd

        TTVenProp = TTVenProp + TVenProp

        TTRegal = TTRegal + TRegal

        TTSalJor = TTSalJor + TSalJor

        TTEspec = TTEspec + TEspec

        TTRegal135 = TTRegal135 + TRegal135

        TTInt102305 = TTInt102305 + TInt102305

        TTInt102304 = TTInt102304 + TInt102304

        TTDivL8 = TTDivL8 + TDivL8

        TTDPlanPen = TTDPlanPen + TDPlanPen

        TTRemEqDep = TTRemEqDep + TRemEqDep

        TTDiv102325 = TTDiv102325 + TDiv102325

        TTDiv106211 = TTDiv106211 + TDiv106211

        TTDiv106208 = TTDiv106208 + TDiv106208

        TTPrimaSeg = TTPrimaSeg + TPrimaSeg

        TTTelecomu = TTTelecomu + TTelecomu

        TTAnuncios = TTAnuncios + TAnuncios

        TTAportL48 = TTAportL48 + TAportL48

        TTResProvS = TTResProvS + TResProvS

        ' The withheld service amounts are added whatever valor13 holds, as the blocks print them.
        TTSPrestR = TTSPrestR + TSPrestR
        TTSPrestCR = TTSPrestCR + TSPrestCR

        TTComisionR = TTComisionR + TComisionR

        TTRentaR = TTRentaR + TRentaR

        TTDivR = TTDivR + TDivR

        TTDiv15R = TTDiv15R + TDiv15R

        TTDistSociR = TTDistSociR + TDistSociR

        TTOtrPagR = TTOtrPagR + TOtrPagR

        TTRedBrutoR = TTRedBrutoR + TRedBrutoR

        TTPagIndR = TTPagIndR + TPagIndR

        TTVenPropR = TTVenPropR + TVenPropR

        TTRegalR = TTRegalR + TRegalR

        TTSalJorR = TTSalJorR + TSalJorR

        TTEspecR = TTEspecR + TEspecR

        TTRegal135R = TTRegal135R + TRegal135R

        TTInt102305R = TTInt102305R + TInt102305R

        TTInt102304R = TTInt102304R + TInt102304R

        TTDivL8R = TTDivL8R + TDivL8R

        TTDPlanPenR = TTDPlanPenR + TDPlanPenR

        TTRemEqDepR = TTRemEqDepR + TRemEqDepR

        TTDiv102325R = TTDiv102325R + TDiv102325R

        TTDiv106211R = TTDiv106211R + TDiv106211R

        TTDiv106208R = TTDiv106208R + TDiv106208R

        ' Both TGasRem1 and TGasRem2 go into this one total, so 50 and 30 raise it by 80 and the
        ' second amount has no total of its own.
        TTGasRem1 = TTGasRem1 + TGasRem1 + TGasRem2

        TTEnergiaEle = TTEnergiaEle + TEnergiaEle

        TTAguaAlcant = TTAguaAlcant + TAguaAlcant

        TTCuotasCole = TTCuotasCole + TCuotasCole

        TTEducProfOf = TTEducProfOf + TEducProfOf

        TTMantAsocCo = TTMantAsocCo + TMantAsocCo

        TTDivLey1417 = TTDivLey1417 + TDivLey1417

        TTDiviSuj15p = TTDiviSuj15p + TDiviSuj15p

        TTContrIndep = TTContrIndep + TContrIndep

        TTDivPrefe6B = TTDivPrefe6B + TDivPrefe6B

        TTDivPrefe6C = TTDivPrefe6C + TDivPrefe6C

        TTNoSujaReta = TTNoSujaReta + TNoSujaReta

        TTNoSujaRetb = TTNoSujaRetb + TNoSujaRetb

        TTDiviSuj15pR = TTDiviSuj15pR + TDiviSuj15pR

        TTDivLey1417R = TTDivLey1417R + TDivLey1417R

        TTContrIndepR = TTContrIndepR + TContrIndepR

        TTDivPrefe6BR = TTDivPrefe6BR + TDivPrefe6BR

        TTDivPrefe6CR = TTDivPrefe6CR + TDivPrefe6CR

        ' Only for years from 2021 on and Flag 4 (type NumSer4806SP) are service amounts also
        ' tallied here, split by valor7. ValServTI "200" plus TSPrest 50 becomes "250",
        ' because the Double result is stored back as text.
        If AnoInUse >= 2021 And Flag = 4 Then
            If valor7 = "1" Then
                ValServTI = CDbl(ValServTI) + Convert.ToDouble(TSPrest)
                ValServRI = CDbl(ValServRI) + Convert.ToDouble(TSPrestR)
            End If

            If valor7 = "2" Then
                ValServTC = CDbl(ValServTC) + Convert.ToDouble(TSPrest)
                ValServRC = CDbl(ValServRC) + Convert.ToDouble(TSPrestR)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the serial for the current code, year and type into NumControlLeido. It stays empty
    ''' when no row matches or the column is null; any error is cleared and passed on to the
    ''' caller.
    ''' </summary>
    Private Sub GetNumeroDeControl()
        ' When Flag is outside 1 to 4, none of these branches runs and valor12 keeps whatever type
        ' the previous call left there. The same holds in every routine below.
        If Flag = 1 Then
            valor12 = "NumSer4806A"
        End If
        If Flag = 2 Then
            valor12 = "NumSer4806B"
        End If
        If Flag = 3 Then
            valor12 = "NumSer4806C"
        End If
        If Flag = 4 Then
            valor12 = "NumSer4806SP"
        End If
        ' With LIMIT 1 and no ORDER BY, if several rows share the key, which one is returned is
        ' not fixed.
        sql = "SELECT dNumeroSerie FROM conotrosdetalles WHERE codigo = @codigo AND dAno = @ano AND dTipo = @tipo LIMIT 1"
        NumControlLeido = ""

        Try
            Using cn As New MySqlConnection(GetMariaConString())
                cn.Open()

                Using cmd As New MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                    cmd.Parameters.AddWithValue("@ano", AnoInUse)
                    cmd.Parameters.AddWithValue("@tipo", valor12)

                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        If dr.Read() Then
                            If Not IsDBNull(dr("dNumeroSerie")) Then
                                NumControlLeido = dr("dNumeroSerie").ToString()
                            End If
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            NumControlLeido = ""
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the row for the current code, year and type. Database errors propagate to the
    ''' caller.
    ''' </summary>
    Private Sub NumSerie480Delete()

        If Flag = 1 Then
            valor12 = "NumSer4806A"
        End If
        If Flag = 2 Then
            valor12 = "NumSer4806B"
        End If
        If Flag = 3 Then
            valor12 = "NumSer4806C"
        End If
        If Flag = 4 Then
            valor12 = "NumSer4806SP"
        End If

        Sql = "DELETE FROM conotrosdetalles WHERE codigo=@codigo AND dAno=@ano AND dTipo=@tipo"

        Using cn As New MySqlConnection(GetMariaConString())
            cn.Open()

            Using cmd As New MySqlCommand(Sql, cn)
                cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                cmd.Parameters.AddWithValue("@ano", AnoInUse)
                cmd.Parameters.AddWithValue("@tipo", valor12)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Clears the four lookup fields and then fills them from the matching row. Each field stays
    ''' empty when its column is null or when no row matches; any error is passed on to the
    ''' caller.
    ''' </summary>
    Private Sub NumSerieYaExiste()
        NumSerieActual = ""
        ' Fe is shared: it holds the amendment date here, and SalvarNumeroSerie480 overwrites it
        ' with today's date.
        Fe = ""
        rc = ""
        NumSerieAnterior = ""

        If Flag = 1 Then
            valor12 = "NumSer4806A"
        End If
        If Flag = 2 Then
            valor12 = "NumSer4806B"
        End If
        If Flag = 3 Then
            valor12 = "NumSer4806C"
        End If

        If Flag = 4 Then
            valor12 = "NumSer4806SP"
        End If

        Sql = "SELECT dNumeroSerie, dNumSerieViejo, dFechaEnmendada, dRazonCambio FROM conotrosdetalles WHERE codigo = @codigo AND dAno = @ano AND dTipo = @tipo LIMIT 1"

        Try
            Using cn As New MySqlConnection(GetMariaConString())
                cn.Open()

                Using cmd As New MySqlCommand(Sql, cn)
                    cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                    cmd.Parameters.AddWithValue("@ano", AnoInUse)
                    cmd.Parameters.AddWithValue("@tipo", valor12)

                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        If dr.Read() Then

                            If Not IsDBNull(dr.Item("dNumeroSerie")) Then
                                NumSerieActual = dr("dNumeroSerie").ToString()
                            End If
                            If Not IsDBNull(dr.Item("dNumSerieViejo")) Then
                                NumSerieAnterior = dr("dNumSerieViejo").ToString()
                            End If
                            If Not IsDBNull(dr.Item("dFechaEnmendada")) Then
                                Fe = dr("dFechaEnmendada").ToString()
                            End If
                            If Not IsDBNull(dr.Item("dRazonCambio")) Then
                                rc = dr("dRazonCambio").ToString()
                            End If

                        End If
                    End Using
                End Using
            End Using
        Catch
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Finds any non-empty confirmation number for the year and type, whatever the code, because
    ''' the query ignores CodigoEnUso. SNumCRE and NumSerieActual are cleared first and end equal;
    ''' any error leaves both empty and is shown to the user.
    ''' </summary>
    Private Sub NumConfRadElectronicaExiste22()
        NumSerieActual = ""
        SNumCRE = ""
        If Flag = 1 Then
            valor12 = "NumSer4806A"
        End If
        If Flag = 2 Then
            valor12 = "NumSer4806B"
        End If
        If Flag = 3 Then
            valor12 = "NumSer4806C"
        End If
        If Flag = 4 Then
            valor12 = "NumSer4806SP"
        End If

        Sql = "SELECT dNumConfRadElec FROM conotrosdetalles WHERE codigo <> '' AND dAno = @ano AND dTipo = @tipo AND dNumConfRadElec <> '' LIMIT 1"

        Try
            Using cn As New MySqlConnection(GetMariaConString())
                cn.Open()

                Using cmd As New MySqlCommand(Sql, cn)
                    cmd.Parameters.AddWithValue("@ano", AnoInUse)
                    cmd.Parameters.AddWithValue("@tipo", valor12)

                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        If dr.Read() Then
                            If Not IsDBNull(dr.Item("dNumConfRadElec")) Then
                                SNumCRE = dr("dNumConfRadElec").ToString()
                                NumSerieActual = SNumCRE
                            End If

                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MsgBox("ERROR AL LEER NUMERO DE CONFIRMACION:" & vbCrLf & ex.Message, vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same query as NumConfRadElectronicaExiste22 but clears only NumSerieActual, so
    ''' SNumCRE keeps its previous value when no row matches. Only the read of the column is
    ''' guarded, so connection and query errors propagate.
    ''' </summary>
    Private Sub NumConfRadElectronicaExiste()
        NumSerieActual = ""
        If Flag = 1 Then
            valor12 = "NumSer4806A"
        End If
        If Flag = 2 Then
            valor12 = "NumSer4806B"
        End If
        If Flag = 3 Then
            valor12 = "NumSer4806C"
        End If
        If Flag = 4 Then
            valor12 = "NumSer4806SP"
        End If

        Sql = "SELECT dNumConfRadElec FROM conotrosdetalles WHERE codigo<>'' AND dAno=@ano AND dTipo=@tipo AND dNumConfRadElec<>'' LIMIT 1"

        Using cn As New MySqlConnection(GetMariaConString)
            cn.Open()

            Using cmd As New MySqlCommand(Sql, cn)

                cmd.Parameters.AddWithValue("@ano", AnoInUse)
                cmd.Parameters.AddWithValue("@tipo", valor12)

                Using dr As MySqlDataReader = cmd.ExecuteReader()
                    If dr.Read Then

                        Try
                            SNumCRE = dr.Item("dNumConfRadElec").ToString
                            NumSerieActual = SNumCRE

                        Catch

                        End Try

                    End If
                End Using
            End Using

        End Using
    End Sub


    ''' <summary>
    ''' Inserts a new row on every call without checking for an existing one, so rows already stored
    ''' for the same key remain.
    ''' </summary>
    Private Sub SalvarNumeroSerie480()

        ' Today's date as dd/MM/yy with the separators removed, leaving six digits: day, month,
        ' then two-digit year. The Mid positions assume one-character separators.
        Fe = Format(Today, "dd/MM/yy")
        Fe = Mid(Fe, 1, 2) & Mid(Fe, 4, 2) & Mid(Fe, 7, 2)

        If Flag = 1 Then
            valor12 = "NumSer4806A"
        End If
        If Flag = 2 Then
            valor12 = "NumSer4806B"
        End If
        If Flag = 3 Then
            valor12 = "NumSer4806C"
        End If
        If Flag = 4 Then
            valor12 = "NumSer4806SP"
        End If

        Sql = "INSERT INTO conotrosdetalles (codigo, dAno, dTipo, dNumeroSerie, dNumConfRadElec, dNumSerieViejo, dRazonCambio, " & _
                "dFechaEnmendada) VALUES(@codigo, @ano, @tipo, @numserie, @numconf, @numviejo, @razon, @fecha)"

        Using cn As New MySqlConnection(GetMariaConString())
            cn.Open()

            Using cmd As New MySqlCommand(Sql, cn)
                cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                cmd.Parameters.AddWithValue("@ano", AnoInUse)
                cmd.Parameters.AddWithValue("@tipo", valor12)
                cmd.Parameters.AddWithValue("@numserie", NumSerieActual)
                ' The confirmation column takes NumSerieAnterior, the old-serial column takes d,
                ' and the reason column takes Df.
                cmd.Parameters.AddWithValue("@numconf", NumSerieAnterior)
                cmd.Parameters.AddWithValue("@numviejo", d)
                cmd.Parameters.AddWithValue("@razon", Df)
                cmd.Parameters.AddWithValue("@fecha", Fe)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Writes NumSerieAnterior into the confirmation column of the matching row. When no row
    ''' matches, nothing changes and no error is raised.
    ''' </summary>
    Private Sub SaveNumConf()
        If Flag = 1 Then
            valor12 = "NumSer4806A"
        End If
        If Flag = 2 Then
            valor12 = "NumSer4806B"
        End If
        If Flag = 3 Then
            valor12 = "NumSer4806C"
        End If
        If Flag = 4 Then
            valor12 = "NumSer4806SP"
        End If

        Sql = "UPDATE conotrosdetalles SET dNumConfRadElec=@numconf WHERE codigo=@codigo AND dAno=@ano AND dTipo=@tipo"

        Using cn As New MySqlConnection(GetMariaConString())
            cn.Open()

            Using cmd As New MySqlCommand(Sql, cn)
                cmd.Parameters.AddWithValue("@numconf", NumSerieAnterior)
                cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                cmd.Parameters.AddWithValue("@ano", AnoInUse)
                cmd.Parameters.AddWithValue("@tipo", valor12)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Any of the four radio buttons re-runs the code search. Flag is not changed here.
    ''' </summary>
    Private Sub ResetFor480(sender As Object, e As EventArgs) Handles rbL1.Click, rbL2.Click,
             rbL4.Click, rbL3.Click

        SearchCodigosAsPerForm22()

    End Sub
End Class
