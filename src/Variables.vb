''' <summary>
''' Module members are shared program-wide and used without qualification, so the routines below
''' take no parameters and return nothing: callers put input in fields such as c, call the routine,
''' then read the fields it wrote (cuz, IDNumber, the totals).
''' </summary>
Module Variables

    ' ── Session globals ────────────────────────────────────────────────────────
    Public Const AppSoftwareName As String = "SPPR2026"
    Public TenantKey As String
    Public SessionUser As String          ' Logged-in username / email
    Public SessionRole As String
    Public IsTenantOwner As Boolean

    ' ── Current pago / contrato row ──
    Public DtPagoActual      As System.Data.DataTable
    ''' <summary>
    ''' These table and row references start as Nothing and stay so until other code assigns them,
    ''' so any reader must check for Nothing before touching columns.
    ''' </summary>
    Public RowPagoActual     As System.Data.DataRow
    Public DtContratadoActual As System.Data.DataTable
    Public RowContratadoActual As System.Data.DataRow

    Public DtCompConf      As DataTable
    Public CompanyInUse As String
    ''' <summary>
    ''' These start as empty strings, while SessionUser and SessionRole start as Nothing; VB's =
    ''' operator treats Nothing and "" as equal, but calling a member such as Length on an
    ''' unassigned SessionUser would throw.
    ''' </summary>
    Public LoggedUser As String = ""
    Public LoggedRole As String = ""
    ''' <summary>
    ''' Starts at -1 rather than 0, so an unassigned value can be told apart from any non-negative
    ''' id.
    ''' </summary>
    Public LoggedParentUserId As Integer = -1
    Public LoggedSoftware As String = ""
    ''' <summary>
    ''' Module fields are set when the module is first touched, so this holds the time of that first
    ''' access until other code updates it.
    ''' </summary>
    Public LastAppActivity As DateTime = DateTime.Now
    Public SessionIsDemo As Boolean = False
    Public Demo As String
    Public userKeyName As String
    ''' <summary>
    ''' Filled once from the running assembly's version, in the dotted string form of
    ''' System.Version, and not refreshed afterwards.
    ''' </summary>
    Public Revision As String = My.Application.Info.Version.ToString
    Public PatchDir As String = String.Empty
    Public PatchFile As String = String.Empty
    Public Fv As Byte = 0
    Public AppDir As String
    Public nco As String
    Public ncy As String
    Public AnoInUse As String
    Public AnoInUseDef As String
    Public WDir As String
    Public UseForm As String
    Public QinF As Boolean = False
    ''' <summary>The text Imprimir prints when b was set after valor1 (ValorUnoAlFinal False).</summary>
    Public Property b As String
        Get
            Return textoB
        End Get
        Set(value As String)
            textoB = value : ValorUnoAlFinal = False
        End Set
    End Property
    Private textoB As String
    Public b1 As String
    Public ib As String
    Public c As String
    Public c1 As String
    Public f As String
    Public Fech1 As String
    Public Fech2 As String
    Public MsgId As String
    Public usepage As String
    Public LenToRW As String
    Public VarToRW As String
    Public CurValue As String
    Public Udir As String
    Public UCom As String
    Public FlagM As Byte = 0
    Public NewDir As String
    Public UltBackDir As String
    Public Word As String
    Public rv As String
    Public OtraVar As String
    Public FormToPrint As String
    Public v1 As String
    Public FontUse As String
    Public prt As String
    Public CkFont As System.Drawing.Font
    Public ComproFont As System.Drawing.Font
    Public CkPitch As String
    Public FontDef As System.Drawing.Font
    Public YUp As Boolean = False
    Public ChangedMP As Boolean = True
    Public ChangedMC As Boolean = True
    Public valor As String
    ''' <summary>The headings' print text: Imprimir prints it when it was set after b.</summary>
    Public Property valor1 As String
        Get
            Return textoValor1
        End Get
        Set(value As String)
            textoValor1 = value : ValorUnoAlFinal = True
        End Set
    End Property
    Private textoValor1 As String
    Public ValorUnoAlFinal As Boolean
    Public valor2 As String
    Public valor3 As String
    Public valor4 As String
    Public valor5 As String
    Public valor6 As String
    Public valor7 As String
    Public valor8 As String
    Public valor9 As String
    Public valor10 As String
    Public valor11 As String
    Public valor12 As String
    Public valor13 As String
    Public valor14 As String
    Public valor15 As String
    Public valor16 As String
    Public msg As String
    Public IDNumber As String
    ''' <summary>
    ''' These arrays are declared without bounds, so they are Nothing until some caller does a
    ''' ReDim; indexing them before that throws.
    ''' </summary>
    Public TotTmp() As String
    Public FechaMasReciente As String
    Public FechaMasVieja As String
    Public FechaEnUso As String
    Public Nbre() As String
    Public FecC As String
    Public FecT As String
    Public PagNum As String
    Public vt() As String
    Public vlr() As String
    ''' <summary>
    ''' The payment lines of Pagos by income type (slots 0 to 19): the amount in vcl and its
    ''' withholding in vcr, filled by PrintForms.SeleccionarLineaDePago for the check print.
    ''' </summary>
    Public vcl(19) As Double
    Public vcr(19) As Double
    Public MesCubre As String
    Public Nn As String
    Public No As String
    Public Ni As String
    Public Np As String
    Public Nm As String
    Public ovL As Integer
    Public ovT As Integer
    Public ovW As Integer
    Public ovH As Integer
    Public i9 As Integer
    Public MargT As Integer
    Public MargL As Integer
    Public MargR As Integer
    Public MargB As Integer
    Public cuy As Integer
    Public cux As Integer
    Public cy1 As Integer
    Public Cy2 As Integer
    Public Cy3 As Integer
    Public tp As Integer
    Public cu0 As Integer
    Public cu1 As Integer
    Public cu2 As Integer
    Public cu3 As Integer
    Public cu4 As Integer
    Public cu5 As Integer
    Public cu6 As Integer
    Public cu7 As Integer
    Public cu8 As Integer
    Public cu9 As Integer
    Public cu10 As Integer
    Public mt As Integer
    Public mi As Integer
    Public PitchUse As Integer
    Public cuz As Integer
    Public Cub As Integer
    Public Cuc As Integer
    Public SNumSer As String
    ''' <summary>
    ''' Counters of type Long that ClearLists sets back to zero along with the lists.
    ''' </summary>
    Public TotEmpActive As Long
    Public TotEmpInactive As Long
    Public Flag As Integer
    Public Flag1 As Integer
    Public Flag7 As Integer
    Public SFlag As Integer
    Public valz1 As Integer
    Public valz2 As Integer
    Public valz3 As Integer
    Public Flag3 As Boolean
    Public v As Integer
    Public xx As Integer
    Public TotContratados As Integer
    Public answer As Byte
    Public PTy As Byte
    Public PIm As Byte
    Public tr As Byte
    Public flagg As Byte
    Public PosPapel As Byte
    Public FicE As Byte
    Public CompOn As Boolean
    Public FPrt As Boolean
    Public FlagStart As Boolean
    Public Down As Boolean
    Public HayNom As Boolean
    Public x1 As Boolean
    Public SetFlag4 As Boolean
    Public PDFCreatorScaleToPrinter As Boolean
    Public SiWpd As Boolean
    Public UseSecurityDb As Boolean
    Public s1 As String
    Public s2 As Boolean
    Public s3 As Boolean
    Public s4 As Boolean
    Public s5 As Boolean
    ''' <summary>
    ''' Every list is created here at module start-up, so it is never Nothing unless reassigned;
    ''' ClearLists empties only the first group, and the CodigosFor480, color, integer and report
    ''' lists keep their items across that call.
    ''' </summary>
    Public ConActiveList As New List(Of String)
    Public ConInactiveList As New List(Of String)
    Public DepList As New List(Of String)
    Public ProyList As New List(Of String)
    Public CatList As New List(Of String)
    Public WorkList As New List(Of String)
    Public SPDefColors As New List(Of String)
    Public SSContList As New List(Of String)
    Public CodigosFor480 As New List(Of String)
    Public CodigosFor480Print As New List(Of String)
    Public CodigosFor480Enmendada As New List(Of String)
    Public CkCompTrans As New List(Of Integer)
    Public CkCompTPrn As New List(Of Integer)
    Public DepListForRep As New List(Of String)
    Public x As Long
    Public y As Long
    Public i As Long
    Public i2 As Long
    Public i3 As Long
    Public i4 As Long
    Public i5 As Long
    Public flagi As Boolean
    Public valx As Long
    Public valz As Long
    Public valy As Long
    Public valcal As Decimal
    Public Amt As Decimal
    Public valR As Decimal
    Public valCal1 As Decimal
    Public valCal2 As Decimal
    Public valCal3 As Decimal
    Public valCal4 As Decimal
    Public valCal5 As Decimal
    Public valCal6 As Decimal
    Public valCal7 As Decimal
    Public valCal8 As Decimal
    Public valCal9 As Decimal
    Public valCal10 As Decimal
    Public valcal11 As Decimal
    Public valcal12 As Decimal
    Public valcal13 As Decimal
    Public valcal14 As Decimal
    Public FileToOpen As String
    Public FileToSave As String
    ''' <summary>
    ''' Built at module start-up from the executable's full path: LastIndexOf finds the final
    ''' backslash and +1 keeps it, so for C:\Apps\prog.exe the prefix is C:\Apps\ and the relative
    ''' subpath is appended; if the path held no backslash, Substring(0, 0) would leave only the
    ''' relative part.
    ''' </summary>
    Public m_licenseFilePath As String = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\") + 1) & "GalbeTec\F4807Template.dll"
    Public FileTemp As String
    Public FileToPrint As String
    Public FileInUse As Integer
    Public FileNeg As Integer
    Public FileNegSize As Long
    Public FileNow As Integer
    Public temp As Integer
    ''' <summary>
    ''' Fields with a plain T prefix are per-group running totals that ClearTotales zeroes; those
    ''' ending in R are zeroed by ClearRetencion, those with a TT prefix by ClearGTotal, and TT
    ''' fields ending in R by ClearGRetencion.
    ''' </summary>
    Public TSPorc As Decimal
    Public TCPorc As Decimal
    Public DirToMake As String
    Public TSPrest As Decimal
    Public TSPrestC As Decimal
    Public TComision As Decimal
    Public TRenta As Decimal
    Public TIntNIra As Decimal
    Public TDistSoci As Decimal
    Public TDiv As Decimal
    Public TDiv15 As Decimal
    Public TOtrPag As Decimal
    Public TRedBruto As Decimal
    Public TEspec As Decimal
    Public TVenProp As Decimal
    Public TRegal As Decimal
    Public TPagInd As Decimal
    Public TDivL26 As Decimal
    Public TDivL8 As Decimal
    Public TDPlanPen As Decimal
    Public TSalJor As Decimal
    Public TDF1 As Decimal
    Public TDF2 As Decimal
    Public TDF3 As Decimal
    Public TDF4 As Decimal
    Public TPagADed As Decimal
    Public TCredApl As Decimal
    Public TPagTot As Decimal
    Public TPagoAdic1 As Decimal
    Public TPagoAdic2 As Decimal
    Public TPagoAdic3 As Decimal
    Public TPagoAdic4 As Decimal
    Public TRegal135 As Decimal
    Public TInt102305 As Decimal
    Public TInt102304 As Decimal
    Public TRemEqDep As Decimal
    Public TDiv102325 As Decimal
    Public TDiv106211 As Decimal
    Public TDiv106208 As Decimal
    Public TPrimaSeg As Decimal
    Public TTelecomu As Decimal
    Public TAnuncios As Decimal
    Public TAportL48 As Decimal
    Public TResProvS As Decimal
    Public TOtrosInter As Decimal
    Public THerramient As Decimal
    Public TEnergiaEle As Decimal
    Public TAguaAlcant As Decimal
    Public TCuotasCole As Decimal
    Public TEducProfOf As Decimal
    Public TMantAsocCo As Decimal
    Public TDivPrefe6B As Decimal
    Public TDivPrefe6C As Decimal
    Public TDivLey1417 As Decimal
    Public TDiviSuj15p As Decimal
    Public TContrIndep As Decimal
    Public TNoSujaReta As Decimal
    Public TNoSujaRetb As Decimal
    Public TDiviSuj15pR As Decimal
    Public TDivPrefe6BR As Decimal
    Public TDivLey1417R As Decimal
    Public TContrIndepR As Decimal
    Public TDivPrefe6CR As Decimal
    Public tmpDec As Decimal
    ''' <summary>
    ''' This R-suffixed block is the counterpart of the plain T totals; ClearTotales does not touch
    ''' it, so a full reset needs both ClearTotales and ClearRetencion.
    ''' </summary>
    Public TSPorcR As Decimal
    Public TCPorcR As Decimal
    Public TSPrestR As Decimal
    Public TSPrestCR As Decimal
    Public TComisionR As Decimal
    Public TRentaR As Decimal
    Public TIntNIraR As Decimal
    Public TDistSociR As Decimal
    Public TDivR As Decimal
    Public TDiv15R As Decimal
    Public TOtrPagR As Decimal
    Public TRedBrutoR As Decimal
    Public TEspecR As Decimal
    Public TVenPropR As Decimal
    Public TRegalR As Decimal
    Public TPagIndR As Decimal
    Public TDivL26R As Decimal
    Public TDivL8R As Decimal
    Public TDPlanPenR As Decimal
    Public TSalJorR As Decimal
    Public TRegal135R As Decimal
    Public TInt102305R As Decimal
    Public TInt102304R As Decimal
    Public TRemEqDepR As Decimal
    Public TDiv102325R As Decimal
    Public TDiv106211R As Decimal
    Public TDiv106208R As Decimal
    Public TDiv1112 As Decimal
    Public TConDeuda As Decimal
    Public TGasRem1 As Decimal
    Public TGasRem2 As Decimal
    Public TSerIExen As Decimal
    Public TSerCExen As Decimal
    Public TOIN As Decimal
    Public THVT As Decimal
    ''' <summary>
    ''' TTemp is an Integer like temp, while the other TT fields are Decimal; ClearGTotal zeroes it
    ''' along with them.
    ''' </summary>
    Public TTemp As Integer
    Public TTCPorc As Decimal
    Public TTSPorc As Decimal
    Public TTCredApl As Decimal
    Public TTSPrest As Decimal
    Public TTSPrestC As Decimal
    Public TTComision As Decimal
    Public TTRenta As Decimal
    Public TTDistSoci As Decimal
    Public TTDiv As Decimal
    Public TTDiv15 As Decimal
    Public TTOtrPag As Decimal
    Public TTRedBruto As Decimal
    Public TTEspec As Decimal
    Public TTVenProp As Decimal
    Public TTRegal As Decimal
    Public TTPagInd As Decimal
    Public TTDivL8 As Decimal
    Public TTDPlanPen As Decimal
    Public TTSalJor As Decimal
    Public TTDF1 As Decimal
    Public TTDF2 As Decimal
    Public TTDF3 As Decimal
    Public TTDF4 As Decimal
    Public TTPagADed As Decimal
    Public TTPagTot As Decimal
    Public TTPagoAdic1 As Decimal
    Public TTPagoAdic2 As Decimal
    Public TTPagoAdic3 As Decimal
    Public TTPagoAdic4 As Decimal
    Public TTInt102305 As Decimal
    Public TTInt102304 As Decimal
    Public TTRemEqDep As Decimal
    Public TTRegal135 As Decimal
    Public TTDiv102325 As Decimal
    Public TTDiv106211 As Decimal
    Public TTDiv106208 As Decimal
    Public TTDiv1112 As Decimal
    Public TTConDeuda As Decimal
    Public TTGasRem1 As Decimal
    Public TTGasRem2 As Decimal
    Public TTPrimaSeg As Decimal
    Public TTTelecomu As Decimal
    Public TTAnuncios As Decimal
    Public TTAportL48 As Decimal
    Public TTResProvS As Decimal
    Public TTOIN As Decimal
    Public TTHVT As Decimal
    Public TTSPorcR As Decimal
    Public TTCPorcR As Decimal
    Public TTSPrestR As Decimal
    Public TTSPrestCR As Decimal
    Public TTComisionR As Decimal
    Public TTRentaR As Decimal
    Public TTDistSociR As Decimal
    Public TTDivR As Decimal
    Public TTDiv15R As Decimal
    Public TTOtrPagR As Decimal
    Public TTRedBrutoR As Decimal
    Public TTEspecR As Decimal
    Public TTVenPropR As Decimal
    Public TTRegalR As Decimal
    Public TTPagIndR As Decimal
    Public TTDivL26R As Decimal
    Public TTDivL8R As Decimal
    Public TTDPlanPenR As Decimal
    Public TTSalJorR As Decimal
    Public TTRegal135R As Decimal
    Public TTInt102305R As Decimal
    Public TTInt102304R As Decimal
    Public TTRemEqDepR As Decimal
    Public TTDiv102325R As Decimal
    Public TTDiv106211R As Decimal
    Public TTDiv106208R As Decimal
    Public TTasaPreB As Decimal
    Public TTasaPreC As Decimal
    Public TTasaReg135 As Decimal
    Public TTOtrosInter As Decimal
    Public TTHerramient As Decimal
    Public TTEnergiaEle As Decimal
    Public TTAguaAlcant As Decimal
    Public TTCuotasCole As Decimal
    Public TTEducProfOf As Decimal
    Public TTMantAsocCo As Decimal
    Public TTDivPrefe6B As Decimal
    Public TTDivPrefe6C As Decimal
    Public TTDivLey1417 As Decimal
    Public TTDiviSuj15p As Decimal
    Public TTContrIndep As Decimal
    Public TTNoSujaReta As Decimal
    Public TTNoSujaRetb As Decimal
    Public TTDiviSuj15pR As Decimal
    Public TTDivPrefe6BR As Decimal
    Public TTDivLey1417R As Decimal
    Public TTContrIndepR As Decimal
    Public TTDivPrefe6CR As Decimal
    Public TTSerIExen As Decimal
    Public TTSerCExen As Decimal
    ''' <summary>
    ''' TotV1 to TotV3 are reset by ClearTotales and TTotV1 to TTotV3 by ClearGTotal, so each set
    ''' follows its own level of totals.
    ''' </summary>
    Public TotV1 As Decimal
    Public TotV2 As Decimal
    Public TotV3 As Decimal
    Public TTotV1 As Decimal
    Public TTotV2 As Decimal
    Public TTotV3 As Decimal
    Public PRe As Boolean = False

    ''' <summary>
    ''' Flags the value in c when it matches a trivial pattern: it starts with three zeros, is nine
    ''' copies of one digit, or is a nine-digit run of ascending digits that wraps from 9 to 0. The
    ''' result is cuz, which is 5 for a match and 0 otherwise.
    ''' </summary>
    Sub VerifySSConsResp()
        ' cuz is cleared first so that a value left by an earlier check never carries over into
        ' this result.
        cuz = 0
        ' An empty value is not flagged; cuz stays 0.
        If c = "" Then Exit Sub
        ' Any value whose first three characters are "000" is flagged whatever its length, for
        ' example "000123456" or just "000"; this check also covers the all-zero case below.
        If Left$(c, 3) = "000" Then GoTo Vsc
        ' Comparisons are exact string equality, so a number with dashes or spaces, such as
        ' "123-45-6789", never matches and is left unflagged.
        If c = "000000000" Then GoTo Vsc
        If c = "111111111" Then GoTo Vsc
        If c = "222222222" Then GoTo Vsc
        If c = "333333333" Then GoTo Vsc
        If c = "444444444" Then GoTo Vsc
        If c = "555555555" Then GoTo Vsc
        If c = "666666666" Then GoTo Vsc
        If c = "777777777" Then GoTo Vsc
        If c = "888888888" Then GoTo Vsc
        If c = "999999999" Then GoTo Vsc
        If c = "012345678" Then GoTo Vsc
        If c = "123456789" Then GoTo Vsc
        If c = "234567890" Then GoTo Vsc
        If c = "345678901" Then GoTo Vsc
        If c = "456789012" Then GoTo Vsc
        If c = "567890123" Then GoTo Vsc
        If c = "678901234" Then GoTo Vsc
        If c = "789012345" Then GoTo Vsc
        If c = "890123456" Then GoTo Vsc
        If c = "901234567" Then GoTo Vsc
        ' Reaching this line means no pattern matched, so cuz keeps the 0 set on entry.
        Exit Sub
' The only place that sets the flag value; every matching test jumps here.
Vsc:    cuz = 5
    End Sub

    ''' <summary>
    ''' Same check and result as VerifySSConsResp, reading c and setting cuz to 0 or 5. The only
    ''' difference is that the prefix rule needs just two leading zeros.
    ''' </summary>
    Sub VerifySSPatronal()
        cuz = 0
        If c = "" Then Exit Sub
        ' Two leading zeros are enough here: "001234567" is flagged by this routine but not by
        ' VerifySSConsResp, which needs "000".
        If Left$(c, 2) = "00" Then GoTo Vsp
        If c = "000000000" Then GoTo Vsp
        If c = "111111111" Then GoTo Vsp
        If c = "222222222" Then GoTo Vsp
        If c = "333333333" Then GoTo Vsp
        If c = "444444444" Then GoTo Vsp
        If c = "555555555" Then GoTo Vsp
        If c = "666666666" Then GoTo Vsp
        If c = "777777777" Then GoTo Vsp
        If c = "888888888" Then GoTo Vsp
        If c = "999999999" Then GoTo Vsp
        If c = "012345678" Then GoTo Vsp
        If c = "123456789" Then GoTo Vsp
        If c = "234567890" Then GoTo Vsp
        If c = "345678901" Then GoTo Vsp
        If c = "456789012" Then GoTo Vsp
        If c = "567890123" Then GoTo Vsp
        If c = "678901234" Then GoTo Vsp
        If c = "789012345" Then GoTo Vsp
        If c = "890123456" Then GoTo Vsp
        If c = "901234567" Then GoTo Vsp
        Exit Sub
Vsp:    cuz = 5
    End Sub

    ''' <summary>
    ''' Same digit-run and repeated-digit tests as the two routines above, reading c and writing
    ''' cuz. It has no leading-zero rule, so "000123456" passes with cuz = 0.
    ''' </summary>
    Sub VerifyNumControl()
        cuz = 0
        If c = "" Then Exit Sub
        If c = "000000000" Then GoTo Vc
        If c = "111111111" Then GoTo Vc
        If c = "222222222" Then GoTo Vc
        If c = "333333333" Then GoTo Vc
        If c = "444444444" Then GoTo Vc
        If c = "555555555" Then GoTo Vc
        If c = "666666666" Then GoTo Vc
        If c = "777777777" Then GoTo Vc
        If c = "888888888" Then GoTo Vc
        If c = "999999999" Then GoTo Vc
        If c = "012345678" Then GoTo Vc
        If c = "123456789" Then GoTo Vc
        If c = "234567890" Then GoTo Vc
        If c = "345678901" Then GoTo Vc
        If c = "456789012" Then GoTo Vc
        If c = "567890123" Then GoTo Vc
        If c = "678901234" Then GoTo Vc
        If c = "789012345" Then GoTo Vc
        If c = "890123456" Then GoTo Vc
        If c = "901234567" Then GoTo Vc
        Exit Sub
' Every matching test jumps here; otherwise the routine leaves through the Exit Sub above with cuz
' still 0.
Vc:     cuz = 5
    End Sub

    ''' <summary>
    ''' Returns True as soon as either probe succeeds: first an HTTP HEAD request, then an ICMP
    ''' ping. Every exception is swallowed, so the caller only ever sees True or False, never an
    ''' error.
    ''' </summary>
    Public Function CheckConnection() As Boolean
        Try
            ' Create a WebRequest to a reliable, external URL
            Dim request As Net.HttpWebRequest = Net.WebRequest.Create("https://secure.softwarekey.com")

            ' Set a short timeout (e.g., 200 milliseconds) to avoid long delays
            request.Method = "HEAD"
            ' HttpWebRequest.Timeout bounds the GetResponse call; a server that answers with an
            ' error status also makes GetResponse throw a WebException, so that case falls through
            ' to the ping as well.
            request.Timeout = 200 ' Timeout in milliseconds

            ' Try to get a response from the server
            Using response As Net.HttpWebResponse = request.GetResponse
                ' If we received a response, the connection is successful
                Return True
            End Using

        Catch ex As Exception
            ' If there is an error (timeout, no internet, etc.), try a ping instead
        End Try

        ' Reached only when the HTTP probe threw, because a successful probe already returned True
        ' from inside the Using block.
        Try
            ' My.Computer.Network.Ping returns False on no reply within 200 ms and throws when no
            ' network is available; both cases lead to the final Return False.
            If My.Computer.Network.Ping("8.8.8.8", 200) Then
                Return True
            End If
        Catch ex As Exception
        End Try
        ' Both probes failed, so the machine is treated as offline.
        Return False
    End Function

    ''' <summary>
    ''' Formats valx as "A" followed by six digits, padding with leading zeros; for example valx =
    ''' 42 gives " 42", then "42", then "0000042", then "000042", and finally "A000042".
    ''' </summary>
    Sub TotEmpActiveID()
        ' Str puts a leading space before positive numbers, and Trim removes it along with the
        ' extra space concatenated here, leaving only the digits.
        IDNumber = Trim(" " & Str(valx))
        IDNumber = "00000" & IDNumber
        ' Right$ keeps only the last six characters, so values over 999999 lose their high digits:
        ' 1234567 becomes "A234567".
        IDNumber = "A" & Right$(IDNumber, 6)
    End Sub
    ''' <summary>
    ''' Empties the main working lists and zeroes both counters, so they can be refilled from
    ''' scratch without leftover or duplicated entries.
    ''' </summary>
    Sub ClearLists()
        DepList.Clear()
        ProyList.Clear()
        CatList.Clear()
        WorkList.Clear()
        SSContList.Clear()
        ConActiveList.Clear()
        ConInactiveList.Clear()
        TotEmpActive = 0
        TotEmpInactive = 0
    End Sub

    ''' <summary>
    ''' Zeroes the per-group T totals, temp and TotV1 to TotV3, ready for a new group to be summed;
    ''' the R-suffixed and TT fields are left as they are.
    ''' </summary>
    Sub ClearTotales()
        ' temp is reset together with the totals, so it starts again from 0 for each group.
        temp = 0
        TCPorc = 0.0
        TSPorc = 0.0
        TCredApl = 0.0
        TSPrest = 0.0
        TSPrestC = 0.0
        TComision = 0.0
        TRenta = 0.0
        TDistSoci = 0.0
        TDiv = 0.0
        TDiv15 = 0.0
        TOtrPag = 0.0
        TRedBruto = 0.0
        TEspec = 0.0
        TVenProp = 0.0
        TRegal = 0.0
        TPagInd = 0.0
        TDivL26 = 0.0
        TDivL8 = 0.0
        TDPlanPen = 0.0
        TSalJor = 0.0
        TSerIExen = 0
        TSerCExen = 0
        TDF1 = 0.0
        TDF2 = 0.0
        TDF3 = 0.0
        TDF4 = 0.0
        TPagADed = 0.0
        TPagTot = 0.0
        TPagoAdic1 = 0.0
        TPagoAdic2 = 0.0
        TPagoAdic3 = 0.0
        TPagoAdic4 = 0.0
        TDF1 = 0.0
        TDF2 = 0.0
        TDF3 = 0.0
        TDF4 = 0.0
        TInt102305 = 0.0
        TInt102304 = 0.0
        TRemEqDep = 0.0
        TRegal135 = 0.0
        TotV1 = 0.0
        TotV2 = 0.0
        TotV3 = 0.0
        TDiv102325 = 0.0
        TDiv106211 = 0.0
        TDiv106208 = 0.0
        TDiv1112 = 0.0
        TConDeuda = 0.0
        TGasRem1 = 0.0
        TGasRem2 = 0.0
        TPrimaSeg = 0.0
        TTelecomu = 0.0
        TAnuncios = 0.0
        TAportL48 = 0.0
        TResProvS = 0.0
        TEnergiaEle = 0.0
        TAguaAlcant = 0.0
        TCuotasCole = 0.0
        TEducProfOf = 0.0
        TMantAsocCo = 0.0
        TDivLey1417 = 0.0
        TDiviSuj15p = 0.0
        TContrIndep = 0.0
        TDivPrefe6B = 0.0
        TDivPrefe6C = 0.0
        TNoSujaReta = 0.0
        TNoSujaRetb = 0.0
        TOtrosInter = 0.0
        THerramient = 0.0
    End Sub

    ''' <summary>
    ''' Zeroes the R-suffixed per-group amounts; callers pair it with ClearTotales when both sets
    ''' must start fresh.
    ''' </summary>
    Sub ClearRetencion()
        TSPrestR = 0
        TSPrestCR = 0
        TComisionR = 0
        TRentaR = 0
        TDivR = 0
        TDiv15R = 0
        TDistSociR = 0
        TOtrPagR = 0
        TRedBrutoR = 0
        TPagIndR = 0
        TVenPropR = 0
        TRegalR = 0
        TSalJorR = 0
        TEspecR = 0
        TRegalR = 0
        TRegal135R = 0
        TInt102305R = 0
        TInt102304R = 0
        TDivL8R = 0
        TDPlanPenR = 0
        TDivL26R = 0
        TRemEqDepR = 0
        TDiv102325R = 0
        TDiv106211R = 0
        TDiv106208R = 0
        TDiviSuj15pR = 0
        TDivLey1417R = 0
        TContrIndepR = 0
        TDivPrefe6BR = 0
        TDivPrefe6CR = 0
    End Sub

    ''' <summary>
    ''' Zeroes the TT grand totals, TTemp and TTotV1 to TTotV3; the per-group T fields are left as
    ''' they are, so a grand total can keep building while groups are reset.
    ''' </summary>
    Sub ClearGTotal()
        TTemp = 0
        TTCPorc = 0
        TTSPorc = 0
        TTCredApl = 0
        TTSPrest = 0
        TTSPrestC = 0
        TTComision = 0
        TTRenta = 0
        TTDistSoci = 0
        TTDiv = 0
        TTDiv15 = 0
        TTOtrPag = 0
        TTRedBruto = 0
        TTEspec = 0
        TTVenProp = 0
        TTRegal = 0
        TTPagInd = 0
        TTDivL8 = 0
        TTDPlanPen = 0
        TTSalJor = 0
        TTDF1 = 0
        TTDF2 = 0
        TTDF3 = 0
        TTDF4 = 0
        TTPagADed = 0
        TTPagTot = 0
        TTPagoAdic1 = 0
        TTPagoAdic2 = 0
        TTPagoAdic3 = 0
        TTPagoAdic4 = 0
        TTInt102305 = 0
        TTInt102304 = 0
        TTRemEqDep = 0
        TTRegal135 = 0
        TTDiv102325 = 0
        TTDiv106211 = 0
        TTDiv106208 = 0
        TTotV1 = 0
        TTotV2 = 0
        TTotV3 = 0
        TTDiv1112 = 0
        TTConDeuda = 0
        TTGasRem1 = 0
        TTGasRem2 = 0
        TTPrimaSeg = 0
        TTTelecomu = 0
        TTAnuncios = 0
        TTAportL48 = 0
        TTResProvS = 0
        TTEnergiaEle = 0
        TTAguaAlcant = 0
        TTCuotasCole = 0
        TTEducProfOf = 0
        TTMantAsocCo = 0
        TTDivLey1417 = 0
        TTDiviSuj15p = 0
        TTContrIndep = 0
        TTDivPrefe6B = 0
        TTDivPrefe6C = 0
        TTNoSujaReta = 0
        TTNoSujaRetb = 0
        TTOtrosInter = 0
        TTHerramient = 0
        TTSerIExen = 0
        TTSerCExen = 0
    End Sub

    ''' <summary>
    ''' Zeroes the TT fields that end in R, the grand-total counterpart of ClearRetencion;
    ''' ClearGTotal leaves these untouched, so a full grand reset needs both calls.
    ''' </summary>
    Sub ClearGRetencion()
        TTSPorcR = 0
        TTCPorcR = 0
        TTSPrestR = 0
        TTSPrestCR = 0
        TTComisionR = 0
        TTRentaR = 0
        TTDistSociR = 0
        TTDivR = 0
        TTDiv15R = 0
        TTOtrPagR = 0
        TTRedBrutoR = 0
        TTEspecR = 0
        TTVenPropR = 0
        TTRegalR = 0
        TTPagIndR = 0
        TTDivL26R = 0
        TTDivL8R = 0
        TTDPlanPenR = 0
        TTSalJorR = 0
        TTRegal135R = 0
        TTInt102305R = 0
        TTInt102304R = 0
        TTRemEqDepR = 0
        TTDiv102325R = 0
        TTDiv106211R = 0
        TTDiv106208R = 0
        TTDiviSuj15pR = 0
        TTDivLey1417R = 0
        TTContrIndepR = 0
        TTDivPrefe6BR = 0
        TTDivPrefe6CR = 0
    End Sub

    ''' <summary>
    ''' MsgId is set before ShowDialog so it is in place when the modal dialog opens; answer is read
    ''' only after the dialog closes.
    ''' </summary>
    Sub DemoMensaje()
        MsgId = "DemoNoInactivar"
        ErrMsgDialog.ShowDialog()
        ' A zero answer ends the routine without opening anything; any other value continues to
        ' the page launch.
        If answer = 0 Then Exit Sub
        ' AbrirDireccion opens the address in the user's default browser; the routine does not
        ' wait for the browser.
        AbrirDireccion("http://www.softwarevendor.example/productos")
    End Sub
    ''' <summary>
    ''' Same flow as DemoMensaje: it sets MsgId, shows the dialog modally, and opens the product
    ''' page unless answer is 0. Only the message id differs.
    ''' </summary>
    Sub DemoMensaje2()
        MsgId = "DemoConfChequesNo"
        ErrMsgDialog.ShowDialog()
        If answer = 0 Then Exit Sub
        AbrirDireccion("http://www.softwarevendor.example/productos")
    End Sub
    ''' <summary>
    ''' Same flow again with its own message id; a zero answer returns without starting the browser.
    ''' </summary>
    Sub DemoMensaje3()
        MsgId = "DemoNoMasDe5"
        ErrMsgDialog.ShowDialog()
        If answer = 0 Then Exit Sub
        AbrirDireccion("http://www.softwarevendor.example/productos")
    End Sub

    ''' <summary>
    ''' Opens a web address in the default browser, as Process.Start(address) does on Windows.
    ''' Mono 6.8 hands an address to no browser (Process.Start throws "Cannot find the specified
    ''' file"): on Linux the address is handed to xdg-open itself.
    ''' </summary>
    Sub AbrirDireccion(direccion As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Diagnostics.Process.Start("xdg-open", """" & direccion & """")
        Else
            Diagnostics.Process.Start(direccion)
        End If
    End Sub

    ''' <summary>
    ''' Zeroes valcal and valCal1 to valcal14, so a calculation that adds into them starts from 0
    ''' instead of a value left by an earlier caller.
    ''' </summary>
    Sub CleanValcals()
        valcal = 0.0
        valCal1 = 0.0
        valCal2 = 0.0
        valCal3 = 0.0
        valCal4 = 0.0
        valCal5 = 0.0
        valCal6 = 0.0
        valCal7 = 0.0
        valCal8 = 0.0
        valCal9 = 0.0
        valCal10 = 0.0
        valcal11 = 0.0
        valcal12 = 0.0
        valcal13 = 0.0
        valcal14 = 0.0
    End Sub


End Module
