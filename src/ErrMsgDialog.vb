''' <summary>
''' Message window driven by shared state. The caller sets MsgId and any substitution values such as
''' b, c, valor1 to valor3, valor, v1, FileToSave, AnoInUse or FlagM, then shows the form. Load
''' turns the key into text and a button set. The clicked button writes its index 0 to 3 into answer
''' and disposes the form, so answer is the only result handed back.
''' </summary>
Public Class ErrMsgDialog

    ''' <summary>
    ''' Runs once per shown instance and in a fixed order. It first resets the buttons to a lone OK,
    ''' then lets the routine picked by MsgId assign msg and optionally re-show buttons with new
    ''' captions. Only then does it copy msg into lb1. No routine touches lb1 itself, so text
    ''' produced after Load never reaches the screen.
    ''' </summary>
    Public Sub ErrMsgDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enabled only here, after InitializeComponent has placed every control at the 799 by 519
        ' size recorded as the initial host size. Scaling therefore starts from a finished layout.
        ReSize1.Enabled = True

        ' Every message starts with bt0 as the only visible button. A routine that wants a choice
        ' must set Visible itself; otherwise the user can only press bt0 and answer comes back as
        ' 0.
        bt1.Visible = False
        bt2.Visible = False
        bt3.Visible = False
        ' Restores the caption because many routines rename bt0 (No, Salir, Cancelar, Sí, Ahora
        ' No, No Cerrar). Informational messages rely on it reading OK.
        bt0.Text = "OK"

        ' MsgId is compared against these literal keys, and one that matches none falls to Case
        ' Else. A routine's name need not equal its key, and two keys may share one routine.
        Select Case MsgId
            Case "PauseNow"
                PauseNow()
            Case "EscEnviado"
                EscEnviado()
            Case "EnviarNumAyudaRemota"
                EnviarNumAyudaRemota()
            Case "RegOportunidades"
                RegOportunidades()
            Case "RegNoLib"
                RegNoLib()
            Case "RegIntNC"
                RegIntNC()
            Case "YaActivado"
                YaActivado()
            Case "LicPWIncorrecto"
                LicPWIncorrecto()
            Case "OtrosProb"
                OtrosProb()
            Case "FaltaInfo"
                FaltaInfo()
            Case "EmailSendErr"
                EmailSendErr()
            Case "RegNotByInt"
                RegNotByInt()
            Case "DeactivateError"
                DeactivateError()
            Case "ErrImpresora"
                ErrImpresora()
            Case "SoloAdministrador"
                SoloAdministrador()
            Case "ReqContrasenaNextTime"
                ReqContrasenaNextTime()
            Case "ContrasenaInvalida"
                ContrasenaInvalida()


            ' Key and routine differ here: "ArchivoAbierto" runs GenArchivoAbierto.
            Case "ArchivoAbierto"
                GenArchivoAbierto()
            Case "CompNoSePudoAbrir"
                CompNoSePudoAbrir()
            Case "CompCreadaExito"
                CompCreadaExito()

            Case "CamposReqIncom"
                CamposReqIncom()
            Case "CamposReqIncomC"
                CamposReqIncomC()

            Case "WrongEmail"
                WrongEmail()
            Case "DuplicateEmpSS"
                DuplicateEmpSS()
            Case "ContEscCod"
                ContEscCod()
            Case "ContBorrarOK"
                ContBorrarOK()
            Case "ContInactivarOK"
                ContInactivarOK()
            Case "ContEstaSegDesac"
                ContEstaSegDesac()
            Case "ContEstaSegBorrar"
                ContEstaSegBorrar()
            Case "NoHayContratadosAun"
                NoHayContratadosAun()
            Case "NoHayPagosAun"
                NoHayPagosAun()
            Case "NuevosDatosSalv"
                NuevosDatosSalv()
            Case "NoEsArchivoDeServ"
                NoEsArchivoDeServ()
            Case "ErrorSystemaEmp"
                ErrorSystemaEmp()

            Case "GenArchivoCorrupto"
                GenArchivoCorrupto()
            Case "GenDebeEntrarNombreFolderSust"
                GenDebeEntrarNombreFolderSust()
            Case "GenDebeEntrarElNombreFolder"
                GenDebeEntrarElNombreFolder()
            Case "GenDebeCrearFolderPrimero"
                GenDebeCrearFolderPrimero()
            Case "ZipFaltaArchivoForma"
                ZipFaltaArchivoForma()

            Case "DatosEspSSEsp"
                DatosEspSSEsp()
            Case "DatosEspSSCorp"
                DatosEspSSCorp()
            Case "DatosEspReq"
                DatosEspReq()
            Case "ESPNecNombreCorp"
                ESPNecNombreCorp()

            Case "GenToolAunNoProg"
                GenToolAunNoProg()

            Case "LimPantalla"
                LimPantalla()
            Case "MruNoExiste"
                MruNoExiste()

            Case "EtieDatosEsp"
                EtieDatosEsp()

            Case "FaltaArcData"
                FaltaArcData()

            Case "MasDeTresCol"
                MasDeTresCol()

            ' Visual Basic identifiers cannot start with a digit, so keys beginning with 480 call
            ' routines prefixed with F.
            Case "480AlgunoSinNumSerie"
                F480AlgunoSinNumSerie()

            Case "480AlgunoConNumSerie"
                F480AlgunoConNumSerie()

            ' A hyphen is not allowed in an identifier, so the routine name drops it while the key
            ' keeps it.
            Case "ME-CorrerResconstruccion"
                MECorrerResconstruccion()

            Case "MagRequiereTipoInd"
                MagRequiereTipoInd()

            Case "NoExisteInformacion"
                NoExisteInformacion()
            Case "NoExisteEnMMDB"
                NoExisteEnMMDB()
            Case "NoHayCompanias"
                NoHayCompanias()
            Case "BorrarDeMRU"
                BorrarDeMRU()
            Case "AbrirOCrearCom"
                AbrirOCrearCom()
            Case "SeguroCerrarCompania"
                SeguroCerrarCompania()
            Case "PuedoCorregirNombreQBW"
                PuedoCorregirNombreQBW()
            Case "NoexistenMasAbrirOConvertir"
                NoexistenMasAbrirOConvertir()
            Case "SeguroContinuarReiniciar"
                SeguroContinuarReiniciar()
            Case "ReinicioTerminado"
                ReinicioTerminado()
            Case "NoExisteCantEsteInforme"
                NoExisteCantEsteInforme()

            Case "SeguroSeguroEliminar"
                SeguroSeguroEliminar()

            Case "TransNoCompletada"
                TransNoCompletada()
            Case "ErrorDesconocido"
                ErrorDesconocido()
            Case "ErrorBorrarBackup"
                ErrorBorrarBackup()

            Case "mUpdate"
                mUpdate()
            Case "ErrorCorrupcion"
                ErrorCorrupcion()

            Case "CierreInactivo"
                CierreInactivo()
            Case "mDemoRestricted"
                mDemoRestricted()
            Case "CSIPag1Email"
                CSIPag1Email()

            Case "ContrasenaAbrirComp"
                ContrasenaAbrirComp()
            Case "ContrasenaOrigMal"
                ContrasenaOrigMal()
            Case "SalirHayData"
                SalirHayData()

            Case "NoMismoDep"
                NoMismoDep()
            Case "NoMismoPry"
                NoMismoPry()
            Case "NoMismoCat"
                NoMismoCat()

            Case "EmpFaltaCodigo"
                EmpFaltaCodigo()
            Case "EmpFaltaNombre"
                EmpFaltaNombre()
            Case "EmpFaltaDir1"
                EmpFaltaDir1()
            Case "EmpFaltaMun"
                EmpFaltaMun()
            Case "EmpFaltaPais"
                EmpFaltaPais()
            Case "EmpFaltaZip"
                EmpFaltaZip()
            Case "EmpFaltaSS"
                EmpFaltaSS()
            Case "EmpFaltaFecIng"
                EmpFaltaFecIng()
            Case "EmpFaltaDep"
                EmpFaltaDep()
            Case "EmpFaltaApell"
                EmpFaltaApell()
            Case "EmpEsCorpNoApellido"
                EmpEsCorpNoApellido()
            Case "FechaIncorrecta"
                FechaIncorrecta()
            Case "NumRelevo11"
                NumRelevo11()

            Case "EmpCodigoDuplicado"
                EmpCodigoDuplicado()
            Case "RegistroModificadoPorOtroUsuario"
                RegistroModificadoPorOtroUsuario()
            Case "ContratadoNoEncontrado"
                ContratadoNoEncontrado()
            Case "FaltaInfEnviarEscenario"
                FaltaInfEnviarEscenario()
            Case "NoTieneNom"
                NoTieneNom()

            Case "SeguroBorrarPagos"
                SeguroBorrarPagos()

            Case "SalvarColors"
                SalvarColors()

            Case "PagoAdicRCtaQBW"
                PagoAdicRCtaQBW()

            Case "PagosCboEmpty"
                PagosCboEmpty()

            Case "ReadyToResetCtas"
                ReadyToResetCtas()

            Case "PorDebajoDel7"
                PorDebajoDel7()

            Case "PorcEsp"
                PorcEsp()

            Case "NoHayContratados"
                NoHayContratados()
            Case "NoHayPagosCreados"
                NoHayPagosCreados()
            Case "PagoFueModificadoPorOtroUsuario"
                PagoFueModificadoPorOtroUsuario()
            Case "ContratadoUsadoPorOtro"
                ContratadoUsadoPorOtro()

            ' Shares the update prompt with "mUpdate". Both keys show the same text and the Ahora
            ' No / Bajarla pair, with answer 1 for Bajarla.
            Case "SPPRUpdate"
                mUpdate()
            Case "GenAutoUpdateBad"
                GenAutoUpdateBad()
            Case "GenAutoUpdateBadCon"
                GenAutoUpdateBadCon()
            Case "GeAutoUpdateCancel"
                GeAutoUpdateCancel()
            Case "GeAutoUpdateMasRec"
                GeAutoUpdateMasRec()
            Case "GenAutoErrDownLoad"
                GenAutoErrDownLoad()

            Case "TraerDefault"
                TraerDefault()

            Case "ConfCKDone"
                ConfCKDone()
            Case "NothingOnTemp"
                NothingOnTemp()
            Case "ConfComproDone"
                ConfComproDone()

            Case "NoDefaultExist"
                NoDefaultExist()

            Case "NoDratavioCkDefault"
                NoDratavioCkDefault()

            Case "FaltaArchivoPDF"
                FaltaArchivoPDF()

            Case "Dir2NoNeeded"
                Dir2NoNeeded()

            Case "CkConfNotDone"
                CkConfNotDone()
            Case "FaltaNoCk"
                FaltaNoCk()
            Case "Falta1erCod"
                Falta1erCod()
            Case "DebeEscogerEEmail"
                DebeEscogerEEmail()

            Case "PrinterError"
                PrinterError()

            Case "DebeConfComp"
                DebeConfComp()

            Case "F480FileAbiertoEnExcel"
                F480FileAbiertoEnExcel()
            Case "FaltaNumeroSerie"
                FaltaNumeroSerie()
            Case "FaltaNumeroConfRadElec"
                FaltaNumeroConfRadElec()
            Case "NadieEnPrintList480"
                NadieEnPrintList480()
            Case "NadieEnPrintList480Anadir"
                NadieEnPrintList480Anadir()
            Case "F480ReqNumAcceso"
                F480ReqNumAcceso()
            Case "F480FileExiste"
                F480FileExiste()
            Case "F480ArcSalvadoA"
                F480ArcSalvadoA()
            Case "F480MagNotEqual"
                F480MagNotEqual()
            Case "F480MagPerCont"
                F480MagPerCont()
            Case "F480MagCancelado"
                F480MagCancelado()
            Case "F480ImpListadoSiNo"
                F480ImpListadoSiNo()
            Case "EscTipoNeg"
                EscTipoNeg()
            Case "SeguroEnmendar480"
                SeguroEnmendar480()
            Case "F480EnmendadaNoRazon"
                F480EnmendadaNoRazon()
            Case "F480EnmendadaLaPrimeraLlena"
                F480EnmendadaLaPrimeraLlena()
            Case "F4806B1Imprimir"
                F4806B1Imprimir()
            Case "NoExistenTemplate"
                NoExistenTemplate()
            Case "NumControlElUsuario"
                NumControlElUsuario()
            Case "NoReadyEseAno"
                NoReadyEseAno()
            Case "SeguroBorrarNumSerie"
                SeguroBorrarNumSerie()
            Case "NoExisten4807ACreadas"
                NoExisten4807ACreadas()
            Case "LlenarNombreoSegSocIHip"
                LlenarNombreoSegSocIHip()
            Case "Completar4807A"
                Completar4807A()

            Case "ConvertTooCorrupted"
                ConvertTooCorrupted()
            Case "ErrorArchivoExiste"
                ErrorArchivoExiste()
            Case "ConvertErrorNoFile"
                ConvertErrorNoFile()
            Case "ConvertErrorFileToSave"
                ConvertErrorFileToSave()
            Case "ConvertNoDAOEngine"
                ConvertNoDAOEngine()
            Case "ConvertArcExiste"
                ConvertArcExiste()
            Case "ConversionError"
                ConversionError()
            Case "ConversionNoCompletada"
                ConversionNoCompletada()
            Case "EscojaCompaniaAConvertir"
                EscojaCompaniaAConvertir()

            Case "ExcelNoExiste"
                ExcelNoExiste()
            Case "NoExcelThisYear"
                NoExcelThisYear()
            Case "EscojaDep"
                EscojaDep()
            Case "EscojaPro"
                EscojaPro()
            Case "EscojaCat"
                EscojaCat()
            Case "EscojaMeses"
                EscojaMeses()
            Case "NoExisteData"
                NoExisteData()
            Case "NumConfCam"
                NumConfCam()
            Case "ResetTableTot"
                ResetTableTot()
            Case "NoExitenDedEsosMeses"
                NoExitenDedEsosMeses()

            Case "QBWNoHayCuentaBanco"
                QBWNoHayCuentaBanco()
            Case "QBWAbrirsePrimero"
                QBWAbrirsePrimero()
            Case "ExpNoLaMismaComp"
                ExpNoLaMismaComp()
            Case "FechaYaTrasladada"
                FechaYaTrasladada()
            Case "QBWSelectUnaNominaPrimero"
                QBWSelectUnaNominaPrimero()
            Case "QBWFechaCierre"
                QBWFechaCierre()
            Case "QBWExpClosingDate"
                QBWExpClosingDate()
            Case "QBWNoCuentaServiciosPrestados"
                QBWNoCuentaServiciosPrestados()

            Case "DemoNoInactivar"
                DemoNoInactivar()
            Case "DemoConfChequesNo"
                DemoConfChequesNo()
            Case "DemoNoMasDe5"
                DemoNoMasDe5()

            Case "SegEliminarCsna"
                SegEliminarCsna()

            Case "EstaSegCancelarRec"
                EstaSegCancelarRec()

            Case "ReconsTot"
                ReconsTot()

            Case "PagoDirExiste"
                PagoDirExiste()
            Case "ErrorPagDirEmp"
                ErrorPagDirEmp()
            Case "YaTodosTienePreNotes"
                YaTodosTienePreNotes()
            Case "HuboProblemasPreNotes"
                HuboProblemasPreNotes()
            Case "ArchivoEnUso"
                ArchivoEnUso()

            Case "ETieBankRoutingWrong"
                ETieBankRoutingWrong()

            Case "EscogerunaCompania"
                EscogerunaCompania()
            Case "BackCompletado"
                BackCompletado()
            Case "BackError"
                BackError()

            Case "SeguroContinuarRestore"
                SeguroContinuarRestore()
            Case "RestoreCompletado"
                RestoreCompletado()
            Case "NoFileBackup"
                NoFileBackup()
            Case "BorrarBackups"
                BorrarBackups()

            ' Unknown keys still yield visible text. MsgId "Foo" gives "No aparece este mensaje:
            ' Foo" with only OK shown. Every path through the Select therefore assigns msg, so lb1
            ' never shows text left from an earlier message.
            Case Else
                msg = "No aparece este mensaje:  " & MsgId
        End Select

        ' answer goes out through the form's Tag and comes back through CByte. After Load it holds
        ' a Byte value from 0 to 255, and a prior value that cannot convert to that range raises
        ' an exception during Load, after lb1 has its text.
        Me.Tag = answer
        ' The one place the built text reaches the screen. lb1 centres it both ways with
        ' AutoEllipsis off, so vbCrLf pairs inside msg set the line breaks and blank lines, and
        ' the long texts rely on the label's 757 by 379 area.
        lb1.Text = msg
        answer = CByte(Me.Tag)
    End Sub

    ''' <summary>
    ''' Reads the Visual Basic Err object, so the text is useful only while an error is still
    ''' recorded. With none recorded it shows Number 0 and an empty Description.
    ''' </summary>
    Private Sub PauseNow()
        ' CStr turns the numeric code into text, and the two vbCrLf leave a blank line before the
        ' description.
        msg = "Este es el error: " & CStr(Err().Number) & vbCrLf & vbCrLf
        msg = msg & "Descripcion es: " & Err.Description
    End Sub

    ''' <summary>
    ''' Confirmation only. bt0 stays the single button, so answer is 0.
    ''' </summary>
    Private Sub EscEnviado()
        msg = "Datos de la Compañía Enviados" & vbCrLf & vbCrLf
        msg = msg & "Gracias"
    End Sub

    ''' <summary>
    ''' Informational text only. With just OK visible, the caller gets answer 0 and any follow-up to
    ''' the remote session happens outside this form.
    ''' </summary>
    Private Sub EnviarNumAyudaRemota()
        msg = "¡En su pantalla, quizás detrás de esta pantalla, debe" & vbCrLf
        msg = msg & "salir una pantalla de RemotePC!" & vbCrLf & vbCrLf
        msg = msg & "Por favor envíe el número que sale a:soporte@orbissoft.example" & vbCrLf
        msg = msg & "y deje esa ventana abierta!"
    End Sub

    ''' <summary>
    ''' Activation refusal shown with OK only; the caller cannot get any answer other than 0.
    ''' </summary>
    Private Sub YaActivado()
        msg = "Lo sentimos mucho, pero este programa" & vbCrLf
        msg = msg & "ya fue activado previamente"
    End Sub

    ''' <summary>
    ''' Same single-button pattern. The two halves join with one vbCrLf, giving exactly two lines.
    ''' </summary>
    Private Sub LicPWIncorrecto()
        msg = "Ese no es el número de Licencia o" & vbCrLf
        msg = msg & "su contraseña está incorrecta"
    End Sub

    ''' <summary>
    ''' Only the first piece ends with vbCrLf; the second and third are concatenated directly, so
    ''' the text shows as two lines.
    ''' </summary>
    Private Sub OtrosProb()
        msg = "Hay algún tipo de problema en su activación por" & vbCrLf
        msg = msg & "Internet, quizás algún problema de comunicación,"
        msg = msg & "intente más tarde"
    End Sub

    ''' <summary>
    ''' Generic missing-field notice with OK only.
    ''' </summary>
    Private Sub FaltaInfo()
        msg = "Falta completar uno de los campos requeridos" & vbCrLf
        msg = msg & " marcados con asterisco rojo"
    End Sub

    ''' <summary>
    ''' Built as one expression with line continuations instead of repeated assignment; the result
    ''' is the same three-line string.
    ''' </summary>
    Private Sub EmailSendErr()
        msg = "Existe un problema en la conexión de su máquina o la dirección" & vbCrLf _
        & "de Email escrita está incorrecta, corrija la dirección de email" & vbCrLf _
        & "o utilice la opción de la hoja de fax y envíela al 555-010-0100"
    End Sub

    ''' <summary>
    ''' Three lines via continuations; OK only, answer 0.
    ''' </summary>
    Private Sub RegNotByInt()
        msg = "Esta copia no fue registrada originalmente por medio del" & vbCrLf _
        & "Internet, intente la desactivación por medio de Fax;" & vbCrLf _
        & "imprima la hoja de Confirmación y envíela al 555-010-0100"
    End Sub

    ''' <summary>
    ''' Four lines via continuations, each ending in vbCrLf except the last.
    ''' </summary>
    Private Sub DeactivateError()
        msg = "Hay algun problema con esta Desactivación por Internet;" & vbCrLf _
        & "verifique que está utilizando la licencia y contraseña" & vbCrLf _
        & "correctas; si continúa el problema sugerimos tratar " & vbCrLf _
        & "la desactivación por medio de Fax"
    End Sub

    ''' <summary>
    ''' Two-line printer notice, OK only.
    ''' </summary>
    Private Sub ErrImpresora()
        msg = "Hay algún problema con su Impresora, verifique la misma y" & vbCrLf _
        & "trate otra vez, o intente la desactivación por Internet"
    End Sub

    ''' <summary>
    ''' Single-line notice; answer is always 0.
    ''' </summary>
    Private Sub SoloAdministrador()
        msg = "¡Sólo el Administrador puede utilizar esta opción!"
    End Sub

    ''' <summary>
    ''' Yes/no choice with bt0 captioned No (answer 0) and bt1 captioned Sí (answer 1). Answer 1 is
    ''' the acceptance of turning off the automatic login.
    ''' </summary>
    Private Sub ReqContrasenaNextTime()
        msg = "¡Si presiona Sí, el sistema desactivará el login automático, pero lo puede activar nuevamente!"
        bt0.Text = "No"
        bt1.Text = "Sí"
        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Single-line login failure notice with OK only.
    ''' </summary>
    Private Sub ContrasenaInvalida()
        msg = "¡No ha entrado Usuario o Contraseña o son incorrectas!"
    End Sub

    ''' <summary>
    ''' Routine for the "ArchivoAbierto" key; three lines, OK only.
    ''' </summary>
    Private Sub GenArchivoAbierto()
        msg = "El Archivo del cliente previamente utilizado o " & vbCrLf _
        & "el archivo que desea abrir ésta abierto por otro " & vbCrLf _
        & "proceso; tendría que cerrarlo primero"

    End Sub

    ''' <summary>
    ''' Public, but it only assigns msg. Calling it from outside after Load changes msg without
    ''' updating lb1, which is set only in Load.
    ''' </summary>
    Public Sub CompNoSePudoAbrir()
        msg = "No pudo completarse el proceso de crear la compañía" & vbCrLf _
        & "desea, por favor intente con otro nombre"
    End Sub

    ''' <summary>
    ''' Public like the routine above, with the same limit: the text appears only when reached
    ''' through Load.
    ''' </summary>
    Public Sub CompCreadaExito()
        msg = "Felicitaciones, la compañía fue creada exitosamente"
    End Sub

    ''' <summary>
    ''' Company-creation variant. Apart from the object named in the first line, it matches
    ''' CamposReqIncomC.
    ''' </summary>
    Private Sub CamposReqIncom()
        msg = "Algún campo de los requeridos para crear la compañía" & vbCrLf _
        & "no ha sido completado; recuerde sólo los campos en" & vbCrLf _
        & "letras azules no son requeridos"
    End Sub

    ''' <summary>
    ''' Contractor variant of the required-fields notice, selected by key "CamposReqIncomC".
    ''' </summary>
    Private Sub CamposReqIncomC()
        msg = "Algún campo de los requeridos para crear este contratado" & vbCrLf _
        & "no ha sido completado; recuerde sólo los campos en" & vbCrLf _
        & "letras azules no son requeridos"
    End Sub

    ''' <summary>
    ''' Same text as CSIPag1Email; the two keys show identical messages.
    ''' </summary>
    Private Sub WrongEmail()
        msg = "Corrija la dirección de Email, debe ser una dirección válida" & vbCrLf _
        & "y debe tener '@' y la palabra: .com .net .org, u otra" & vbCrLf _
        & "extensión válida"
    End Sub

    ''' <summary>
    ''' b is appended after a blank line, so the duplicate record's code shows on its own line. When
    ''' b is Nothing, &amp; treats it as an empty string and the message ends after the blank line.
    ''' </summary>
    Private Sub DuplicateEmpSS()
        msg = "El número de seguro social entrado ya existe en el récord" & vbCrLf _
        & "del Contratado cuyo Código es mostrado aquí abajo: " & vbCrLf _
        & vbCrLf & b

    End Sub

    ''' <summary>
    ''' Single-line reminder, OK only.
    ''' </summary>
    Private Sub ContEscCod()
        msg = "¡Opps!  Tiene que escoger con el mouse un código del listado"
    End Sub

    ''' <summary>
    ''' Three-way choice read right to left on screen. bt0 at x 680 is Cancelar (answer 0), bt1 at
    ''' 578 is Inactivar (1), and bt2 at 476 is Borrar (2).
    ''' </summary>
    Private Sub ContBorrarOK()
        msg = "Este Contratado no tiene pagos en su récord" & vbCrLf _
        & "si desea puede borrarlo totalmente o puede" & vbCrLf _
        & "inactivarlo y pasa a la lista de inactivos"
        ' Captions are set before visibility; both happen during Load, before the form is painted,
        ' so the order does not matter.
        bt0.Text = "Cancelar"
        bt1.Text = "Inactivar"
        bt2.Text = "Borrar"

        bt0.Visible = True
        bt1.Visible = True
        bt2.Visible = True
    End Sub

    ''' <summary>
    ''' Yes/no with bt0 = No (answer 0) and bt1 = Si (answer 1). This caption is written without the
    ''' accent used in other Sí captions.
    ''' </summary>
    Private Sub ContInactivarOK()
        msg = "Este Contratado tiene pagos en su récord, desea" & vbCrLf _
        & "inactivarlo y que pase a la lista de inactivos"
        bt0.Text = "No"
        bt1.Text = "Si"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Confirmation: answer 1 (Si) means proceed with inactivating, answer 0 means keep the record.
    ''' </summary>
    Private Sub ContEstaSegDesac()
        msg = "¿Está seguro de Inactivar este Contratado?"
        bt0.Text = "No"
        bt1.Text = "Si"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Same mapping as the inactivate confirmation: answer 1 confirms deletion.
    ''' </summary>
    Private Sub ContEstaSegBorrar()
        msg = "¿Está seguro de Borrar este Contratado?"
        bt0.Text = "No"
        bt1.Text = "Si"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Plain notice, OK only.
    ''' </summary>
    Private Sub NoHayContratadosAun()
        msg = "Debe crear Contratados primero antes de acceder esa pantalla"
    End Sub

    ''' <summary>
    ''' Plain notice, OK only.
    ''' </summary>
    Private Sub NoHayPagosAun()
        msg = "Debe crear pagos antes de Reconstruir la Data"
    End Sub

    ''' <summary>
    ''' Save confirmation with OK only.
    ''' </summary>
    Private Sub NuevosDatosSalv()
        msg = "Los nuevos datos entrados han sido salvados"
    End Sub

    ''' <summary>
    ''' bt0 Salir returns 0 and bt1 Convertir returns 1. The empty vbCrLf between the two paragraphs
    ''' gives a blank line.
    ''' </summary>
    Private Sub NoEsArchivoDeServ()
        msg = "El Archivo que escogió no es del programa de Servicios" & vbCrLf _
           & "Prestados o es de la versión del 2006 ó 2011." & vbCrLf _
           & vbCrLf _
           & "Si es de la versión del 2006 ó 2011 y desea intentar" & vbCrLf _
           & "convertir la misma a esta nueva versión, presione" & vbCrLf _
           & "'Convertir' o Salir para cancelar el procedimiento"
        bt0.Text = "Salir"
        bt1.Text = "Convertir"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Plain error notice; the path in the text is shown literally.
    ''' </summary>
    Private Sub ErrorSystemaEmp()
        msg = "Hubo un error de Sistema al tratar de salvar este" & vbCrLf _
        & "contratado, si continua el error envíe a Orbis Soft por" & vbCrLf _
        & "Email, el archivo de log localizado en \Dratavio.spsc"
    End Sub

    ''' <summary>
    ''' Mixes = for the first line and += afterwards; on strings += appends, so the four lines read
    ''' in order.
    ''' </summary>
    Private Sub GenAutoUpdateBad()
        msg = "Aparentemente hay algún problema en el servidor en el Internet;" & vbCrLf
        msg += "o quizás en la comunicación de su sistema, también es posible" & vbCrLf
        msg += "que falte un archivo en el internet para bajar el update, envíe" & vbCrLf
        msg += "un Email a soporte@orbissoft.example o trate más tarde"
    End Sub

    ''' <summary>
    ''' Five lines, OK only; answer is always 0.
    ''' </summary>
    Private Sub GenAutoUpdateBadCon()
        msg = "Hay problemas con su modem o con la conección al Internet" & vbCrLf
        msg += "y no se puede verificar si hay un nuevo update. Si desea" & vbCrLf
        msg += "cancelar la busqueda automática, puede indicarlo en el menú" & vbCrLf
        msg += "de Preferencias, sin embargo recomendamos altamente que" & vbCrLf
        msg += "mantenga la opción sin marcar para busqueda automática"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub GeAutoUpdateCancel()
        msg = "Download Cancelado, el sistema no está al día," & vbCrLf
        msg += "esto puede generar problemas con sus compañías"


    End Sub

    ''' <summary>
    ''' Informational, OK only.
    ''' </summary>
    Private Sub GeAutoUpdateMasRec()
        msg = "No hay nada nuevo en el Internet, usted" & vbCrLf
        msg += "tiene la revisión más reciente, Felicidades"

    End Sub

    ''' <summary>
    ''' The trailing vbCrLf leaves an empty last line, so in the vertically centred label the text
    ''' sits slightly higher.
    ''' </summary>
    Private Sub GenArchivoCorrupto()
        msg = "Aparentemente hay algún problema en este archivo," & vbCrLf
        msg += "puede ser que se haya corrompido, si logra abrir" & vbCrLf
        msg += "simplemente sálvelo otra vez en el botón del disco" & vbCrLf
    End Sub

    ''' <summary>
    ''' Two-line instruction, OK only.
    ''' </summary>
    Private Sub GenDebeEntrarNombreFolderSust()
        msg = "Primero debe entrar el nuevo nombre arriba" & vbCrLf
        msg += "para poder cambiar el nombre previo "
    End Sub

    ''' <summary>
    ''' Same opening line as the previous routine, with a different second line.
    ''' </summary>
    Private Sub GenDebeEntrarElNombreFolder()
        msg = "Primero debe entrar el nuevo nombre arriba" & vbCrLf
        msg += "para poder crearlo en el folder que escoja"

    End Sub

    ''' <summary>
    ''' Two-line instruction, OK only.
    ''' </summary>
    Private Sub GenDebeCrearFolderPrimero()
        msg = "Primero debe escoger el Folder para" & vbCrLf
        msg += "los PDF arriba, luego continúe aquí"
    End Sub

    ''' <summary>
    ''' c is the file name shown after a blank line and indented by Space(20), twenty spaces, so it
    ''' stands apart from the sentence above.
    ''' </summary>
    Private Sub ZipFaltaArchivoForma()
        msg = "Falta un Archivo en el sistema para poder" & vbCrLf
        msg += "imprimir la planilla deseada, reinstale el" & vbCrLf
        msg += "o solicite a Orbis Soft el siguiente Archivo:" & vbCrLf & vbCrLf
        ' Space(20) pads with blanks before c. With lb1 centring each line, the padding moves the
        ' name right of centre rather than truly indenting it.
        msg += Space(20) & c
    End Sub

    ''' <summary>
    ''' Individual-entity rule text, OK only.
    ''' </summary>
    Private Sub DatosEspSSEsp()
        msg = "El número de seguro social no puede ser consecutivo" & vbCrLf
        msg += "ni repetitivo, intente nuevamente"

    End Sub

    ''' <summary>
    ''' Corporate variant, which adds the leading double zero rule to the text.
    ''' </summary>
    Private Sub DatosEspSSCorp()
        msg = "El número de seguro social no puede ser consecutivo ni" & vbCrLf
        msg += "repetitivo y no puede tener dos ceros al principio"

    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub DatosEspReq()
        msg = "Algún campo requerido no está lleno" & vbCrLf
        msg += "verifique y corrija antes de salvar"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub ESPNecNombreCorp()
        msg = "Si entra número de seguro social Patronal" & vbCrLf
        msg += "tiene que entrar nombre de corporación"
    End Sub

    ''' <summary>
    ''' Seven lines via continuations, with a blank line before "Nota:"; OK only.
    ''' </summary>
    Private Sub RegOportunidades()
        msg = "Si desea registrar posteriormente puede" & vbCrLf _
         & "presionar el botón arriba en el Toolbar" & vbCrLf & vbCrLf _
         & "Nota:" & vbCrLf _
         & "Recuerde que mientras no se registre este programa" & vbCrLf _
         & "está en modo de Demo y los resultados estarán" & vbCrLf _
         & "distorsionados pues la idea es que usted evaule" & vbCrLf _
         & "mayormente el funcionamiento del programa."
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub RegNoLib()
        msg = "Hay un problema con la seguridad de este" & vbCrLf
        msg += "programa, por favor, desinstale y reinstale" & vbCrLf
        msg += "para corregir el mismo"

    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub RegIntNC()
        msg = "Hay algún tipo de problema para registrar" & vbCrLf
        msg += "por Internet, sugerimos registrar por" & vbCrLf
        msg += "Email o por Fax"

    End Sub

    ''' <summary>
    ''' Three lines, OK only; answer 0.
    ''' </summary>
    Private Sub GenToolAunNoProg()
        msg = "Siendo ésta una versión totalmente re-hecha, la opción" & vbCrLf
        msg += "escogida aún no está lista, pero estamos trabajando en" & vbCrLf
        msg += "ella, se incluirá la misma en algún futuro update"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1. The question text has no closing question mark.
    ''' </summary>
    Private Sub LimPantalla()
        msg = "¿Está seguro de Limpiar esta pantalla"
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True

    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub MruNoExiste()
        msg = "El archivo que escogió no aparece en el lugar" & vbCrLf
        msg += "que previamente estaba, no se puede abrir"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub EtieDatosEsp()
        msg = "Los datos del Especialista no están completos" & vbCrLf
        msg += "por favor revíselos y corríjalos, gracias"
    End Sub

    ''' <summary>
    ''' Blank line after the first line; three further lines follow. OK only.
    ''' </summary>
    Private Sub FaltaArcData()
        msg = "-Falta el archivo de la Base de Datos original-" & vbCrLf & vbCrLf
        msg += "Reinstale el programa o solicite el archivo" & vbCrLf
        msg += "DrareLiaORG.sdf a Orbis Soft por medio" & vbCrLf
        msg += "del email soporte@orbissoft.example"

    End Sub

    ''' <summary>
    ''' Reached by key "480AlgunoSinNumSerie"; OK only.
    ''' </summary>
    Private Sub F480AlgunoSinNumSerie()
        msg = "Falta el número de control de alguno de los contratados" & vbCrLf
        msg += "que desea enmendar; elimínelo de la lista"
    End Sub

    ''' <summary>
    ''' Reached by key "480AlgunoConNumSerie"; OK only.
    ''' </summary>
    Private Sub F480AlgunoConNumSerie()
        msg = "Algunos de los contratados en la lista a procesar" & vbCrLf
        msg += "ya tienen número de control, elimínelos de la lista"
    End Sub

    ''' <summary>
    ''' Reached by key "ME-CorrerResconstruccion"; OK only.
    ''' </summary>
    Private Sub MECorrerResconstruccion()
        msg = "Hay un error en la base de datos, no es nada serio" & vbCrLf
        msg += "pero debe reconstruir la data, en el menu de" & vbCrLf
        msg += "Mantenimiento, para evitar errores posteriores"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub MagRequiereTipoInd()
        msg = "En el récord personal de uno o más contratados no" & vbCrLf
        msg += "hay indicacion del tipo de entidad, debe editar el" & vbCrLf
        msg += "record para indicar Individuos o Corporaciones"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub NoExisteInformacion()
        msg = "No existen transacciones en este cliente, debe" & vbCrLf
        msg += "crear alguna antes de usar esta opción"
    End Sub

    ''' <summary>
    ''' Blank line before the last line; OK only.
    ''' </summary>
    Private Sub NoExisteEnMMDB()
        msg = "La compañía que desea abrir no existe o fue" & vbCrLf
        msg += "borrada de la base de Datos del Sistema" & vbCrLf & vbCrLf
        msg += "¡Puede Crear o Convertir otra Compañía¡"

    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoHayCompanias()
        msg = "¡No existen compañías en la base de datos de este usuario!"
    End Sub

    ''' <summary>
    ''' b, the company name, appears on the first line. Buttons map to Salir 0, De la Lista 1 and
    ''' Totalmente 2, so answer 2 alone means full removal.
    ''' </summary>
    Private Sub BorrarDeMRU()
        msg = "La compañía a eliminar es: " & b & vbCrLf & vbCrLf
        msg += "¡Puede eliminarla de la lista para que no se muestre" & vbCrLf & vbCrLf
        msg += "en el díalogo o puede eliminarla en su totalidad!"
        bt0.Text = "Salir"
        bt1.Text = "De la Lista"
        bt2.Text = "Totalmente"

        bt0.Visible = True
        bt1.Visible = True
        bt2.Visible = True
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub AbrirOCrearCom()
        msg = "¡Debe abrir una compañía existente o crear una nueva compañía!"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1.
    ''' </summary>
    Private Sub SeguroCerrarCompania()
        msg = "¿Está seguro de cerrar la compañía actual?"
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' valor1 is the found name, valor2 its type and valor3 the replacement. With valor1 "Proveedor
    ''' A", valor2 "Vendor" and valor3 "Proveedor A1", the first line reads "Se encontró la entidad
    ''' 'Proveedor A', del tipo: 'Vendor' en Quickbooks,". Answer 1 (Sí) accepts the change.
    ''' </summary>
    Private Sub PuedoCorregirNombreQBW()

        msg = "Se encontró la entidad '" & valor1 & "', del tipo: '" _
        & valor2 & "' en Quickbooks," & vbCrLf
        msg = msg & "ese nombre se corregirá a: '" & valor3 & "'" & vbCrLf
        msg = msg & "Marque Si para continuar o No para Salir"
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Four lines, OK only.
    ''' </summary>
    Private Sub NoexistenMasAbrirOConvertir()
        msg = "La única compañia que existe en la base de datos es la que está" & vbCrLf
        msg += "abierta en estos momentos, si desea otra, debe crearla o convertir" & vbCrLf
        msg += "alguna de la version previa; para esto último presione el" & vbCrLf
        msg += "icono de Crear/Editar compañía y escoja convertir."
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1, so only answer 1 lets the reset go ahead.
    ''' </summary>
    Private Sub SeguroContinuarReiniciar()
        msg = "¡Esta Rutina elimina todos los pagos de la tabla de pagos y reinicia" & vbCrLf
        msg += "cada contratado para comenzar a recibir pagos en su record!" & vbCrLf & vbCrLf
        msg += "¿Esta bien seguro de continuar?"
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Completion notice, OK only.
    ''' </summary>
    Private Sub ReinicioTerminado()
        msg = "¡Reinicio de la tabla de pagos completado satisfactoriamente," & vbCrLf
        msg += "puede comenzar a entrar pagos a su entera discresión"

    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoExisteCantEsteInforme()
        msg = "¡No existe data para este informe!"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1. The blank line separates the question from the
    ''' warning.
    ''' </summary>
    Private Sub SeguroSeguroEliminar()
        msg = "¿Está bien seguro de Eliminar esta compañía?" & vbCrLf & vbCrLf
        msg += "¡Esta rutina es irreversible!"
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub TransNoCompletada()
        msg = "Hubo un problema al intentar salvar la transaccion, sugerimos" & vbCrLf
        msg += "correr la reconstrucción de la base de datos"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub ErrorDesconocido()
        msg = "¡Hubo un error desconocido, ni idea qué lo causa, trate nuevamente o comuniquese con Orbis Soft!"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub ErrorBorrarBackup()
        msg = "¡Hubo un error desconocido para borrar ese backup, intente luego!"
    End Sub

    ''' <summary>
    ''' Uses msg = msg &amp; instead of +=; both append to the string the same way.
    ''' </summary>
    Private Sub ContrasenaAbrirComp()
        msg = "Las contraseñas funcionan para cada archivo de data" & vbCrLf
        msg = msg & "individual. En otras palabras, tiene que abrir una" & vbCrLf
        msg = msg & "compañía para que la contraseña sea requerida o creada"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub ContrasenaOrigMal()
        msg = "La contraseña original no es la" & vbCrLf
        msg = msg & "correcta, intente nuevamente"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub MasDeTresCol()
        msg = "No puede marcar más de tres columnas adicionales"
    End Sub

    ''' <summary>
    ''' Five lines, OK only.
    ''' </summary>
    Private Sub ConvertTooCorrupted()
        msg = "Se intentó convertir el archivo escogido pero" & vbCrLf
        msg += "aparentemente está muy corrupto, sugerimos" & vbCrLf
        msg += "abrirlo con la vieja versión y correr la" & vbCrLf
        msg += "reconstrucción de datos y luego intentar" & vbCrLf
        msg += "la conversión nuevamente"
    End Sub

    ''' <summary>
    ''' Captions are reversed against most prompts. bt0 is Sí and returns 0, bt1 is No and returns
    ''' 1, so answer 0 here means replace.
    ''' </summary>
    Private Sub ErrorArchivoExiste()
        msg = "Aparentemente el archivo que escogió ya se había" & vbCrLf
        msg += "convertido o se había trabajado previamente." & vbCrLf & vbCrLf
        msg += "¿Seguro de Sustituirlo?"
        bt0.Text = "Sí"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub ConvertErrorNoFile()
        msg = "Aparentemente un Archivo del programa falta" & vbCrLf
        msg += "para la conversión, envíe un email a Orbis Soft ó" & vbCrLf
        msg += "reinstale el programa"
    End Sub

    ''' <summary>
    ''' Blank line before the two-line instruction; OK only.
    ''' </summary>
    Private Sub ConvertErrorFileToSave()
        msg = "Aparentemente el Archivo de conversión de la" & vbCrLf
        msg += "vieja data, no está en el folder del programa" & vbCrLf
        msg += "o el antivirus no deja crear el archivo" & vbCrLf & vbCrLf
        msg += "Verifique que DrareLiaORG.sdf está en el folder" & vbCrLf
        msg += "\Zenvorio\Dratavio.spsc. Si no está comuniquese con Orbis Soft"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub ConvertNoDAOEngine()
        msg = "Aparentemente el sistema DAO Engine no está instalado" & vbCrLf
        msg += "en esta computadora, sugerimos bajar de la página de" & vbCrLf
        msg += "Microsoft esta aplicación e instalarla"
    End Sub

    ''' <summary>
    ''' The trailing vbCrLf adds an empty second line under the centred text.
    ''' </summary>
    Private Sub ConvertArcExiste()
        msg = "¡Ya existe la compañía que desea crear, use otro nombre!" & vbCrLf
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub ConversionNoCompletada()
        msg = "La conversión no fue completada correctamente," & vbCrLf
        msg += "sugerimos usar la versión previa y correr" & vbCrLf
        msg += "la Reconstrucción de Totales"

    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub EscojaCompaniaAConvertir()
        msg = "Escoja la compañía a convertir en el botón" & vbCrLf
        msg += "a la izquierda y luego presione 'Convertir'"
    End Sub

    ''' <summary>
    ''' Blank line separates the two sentences; OK only.
    ''' </summary>
    Private Sub ConversionError()
        msg = "¡Se produjo un error durante la conversión!," & vbCrLf & vbCrLf
        msg += "Puede deberse a corrupcion en las base de datos original"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1, so answer 1 means leave without saving.
    ''' </summary>
    Private Sub SalirHayData()
        msg = "Algun campo se llenó en esta pantalla" & vbCrLf & vbCrLf
        msg += "¿Está seguro de salir sin Salvar?"
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True

    End Sub

    ''' <summary>
    ''' Three lines, OK only; the two sibling routines below follow the same pattern.
    ''' </summary>
    Private Sub NoMismoDep()
        msg = "El Nombre del Departamento no puede" & vbCrLf
        msg += "ser igual los que aparecen en el" & vbCrLf
        msg += "listado de Proyectos o Categorías"

    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub NoMismoPry()
        msg = "El Nombre del Proyecto no puede ser" & vbCrLf
        msg += "igual los que aparecen en el listado" & vbCrLf
        msg += "de Departamentos o Categorías"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub NoMismoCat()
        msg = "El Nombre de la Categoría no puede ser" & vbCrLf
        msg += "igual los que aparecen en el listado" & vbCrLf
        msg += "de Departamentos o Proyectos"

    End Sub

    ''' <summary>
    ''' Two lines, OK only; the validation notices below are single-button too.
    ''' </summary>
    Private Sub EmpFaltaCodigo()
        msg = "Falta entrar el Código a utilizar para" & vbCrLf
        msg += "identificar a este contratado"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpFaltaNombre()
        msg = "Falta entrar el Nombre del contratado"

    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub EmpFaltaDir1()
        msg = "Al menos la dirección de la línea 1" & vbCrLf
        msg += "tiene que ser entrada"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpFaltaMun()
        msg = "Falta entrar el municipio, pueblo o ciudad"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpFaltaPais()
        msg = "Falta entrar el País"

    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpFaltaZip()
        msg = "Entre el código Postal (Zip Code), al menos cinco caracteres"

    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpFaltaSS()
        msg = "Entre el número de Seguro Social del Contratado"

    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpFaltaFecIng()
        msg = "Entre la fecha de Ingreso del Contratado"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpFaltaDep()
        msg = "Entre al menos un Departamento"
    End Sub

    ''' <summary>
    ''' Blank line before the last instruction; OK only.
    ''' </summary>
    Private Sub EmpFaltaApell()
        msg = "Abajo se escogío tratar este contratado como" & vbCrLf
        msg += "individuo, pero no ha entrado un apellido" & vbCrLf & vbCrLf
        msg += "Si es una empresa, marque abajo Corporación"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub EmpEsCorpNoApellido()
        msg = "Usted marcó 'Corporación, Sociedad, LLC' en el tipo de entidad" & vbCrLf
        msg += "pero también entró una inicial o apellidos, debe dejar esos" & vbCrLf
        msg += "encasillados vacios para ese tipo de entidad"
    End Sub

    ''' <summary>
    ''' Two trailing vbCrLf leave two empty lines under the sentence in the centred label.
    ''' </summary>
    Private Sub FechaIncorrecta()
        msg = "La fecha de ingreso es día primero y mes después" & vbCrLf & vbCrLf
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NumRelevo11()
        msg = "Si entra número de Relevo, al menos deben ser 11 caracteres"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub EmpCodigoDuplicado()
        msg = "¡Ese código ya existe u otro usuario lo esta trabajando en la creación!"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub RegistroModificadoPorOtroUsuario()
        msg = "¡Ese código está siendo o ya fue modificado por otro usuario, trate luego!"
    End Sub

    Private Sub ContratadoNoEncontrado()
        msg = "¡No se encontró un contratado con ese código!"
    End Sub

    Private Sub FaltaInfEnviarEscenario()
        msg = "¡Falta información! Entre su nombre, su email y la descripción del problema."
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoHayContratados()
        msg = "¡No existe ningún contratado en este cliente debe crear al menos uno!"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoHayPagosCreados()
        msg = "¡No existen Pagos efectuados en la base de datos!"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub PagoFueModificadoPorOtroUsuario()
        msg = "¡Este pago fue modificado por otro usuario, intente más tarde hacer otro cambio!"
    End Sub

    ''' <summary>
    ''' bt0 Salir returns 0 and bt1 Release returns 1. Answer 1 is the user's explicit choice to
    ''' release the record despite the warning in the text.
    ''' </summary>
    Private Sub ContratadoUsadoPorOtro()
        msg = "¡Aparentemente el contratado está siendo editado por otro" & vbCrLf
        msg += "usuario, intente nuevamente o trate más tarde!" & vbCrLf & vbCrLf
        msg += "NOTA: Si está completamente seguro que el récord no está siendo editado por nadie y" & vbCrLf
        msg += "que no hay nadie procesando Pagos para este récord, usted puede presionar el botón" & vbCrLf
        msg += "de ‘release’ abajo y puede continuar trabajando con el récord.  Haga esto a su propio" & vbCrLf
        msg += "riesgo, puede haber corrupción de la data si el récord está siendo utilizado."
        bt0.Text = "Salir"
        bt1.Text = "Release"

        bt0.Visible = True
        bt1.Visible = True

    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub NoTieneNom()
        msg = "Este contratado no tiene ningún pago" & vbCrLf
        msg += "existente en el sistema"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1.
    ''' </summary>
    Private Sub SeguroBorrarPagos()
        msg = "¿Está completamente seguro de borrar los pagos marcados?"

        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1, so answer 1 keeps the new colours.
    ''' </summary>
    Private Sub SalvarColors()
        msg = "Usted cambió alguno de los colores de los títulos de los pagos" & vbCrLf & vbCrLf
        msg += "¿Desea salvar esta nueva configuración de colores para usarlos" & vbCrLf
        msg += "de aquí en adelante?"

        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Four lines, OK only.
    ''' </summary>
    Private Sub PagoAdicRCtaQBW()
        msg = "Usted entró un pago adicional, pero no escogió a la" & vbCrLf
        msg += "cuenta que se va a llevar en Quickbooks. Presione" & vbCrLf
        msg += "el boton de 'cta' al lado del pago para entrar la" & vbCrLf
        msg += "cuenta; si no utiliza esta opción, entre 'ninguna'"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub PagosCboEmpty()
        msg = "Todos los combos de Pagos tiene que tener" & vbCrLf
        msg += "identificación para poder continuar"
    End Sub

    ''' <summary>
    ''' Reversed captions: bt0 Si returns 0 and means continue, while bt1 No returns 1.
    ''' </summary>
    Private Sub ReadyToResetCtas()
        msg = "Si continúa con esta opción, se restablecerán los nombres" & vbCrLf
        msg += "de las cuentas; pero puede continuar la entrada o" & vbCrLf
        msg += "cancelarla.  ¿Desea Continuar?"

        bt0.Text = "Si"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Four lines with the rates quoted as text only; no calculation happens here.
    ''' </summary>
    Private Sub PorcEsp()
        msg = "En cuanto a la retencion, se supone que se calcule al" & vbCrLf
        msg += "porciento establecido por Hacienda, 10% (7% antes" & vbCrLf
        msg += "del 2019) pero puede haber algunas tasas especiales," & vbCrLf
        msg += "si es su caso por favor haga Override aquí abajo"
    End Sub

    ''' <summary>
    ''' Reversed captions: bt0 Si returns 0 and means save, while bt1 No returns 1. It is the only
    ''' routine that shows ck1, so Flgv(2) can be set only from this message.
    ''' </summary>
    Private Sub PorDebajoDel7()
        msg = "A partir del 1ro de Enero del 2019 se supone que se retenga" & vbCrLf
        msg += "el 10% pasados los primeros $500 pagados; en el encasillado" & vbCrLf
        msg += "del porciento hay una cantidad menor o no hay cantidad; ese" & vbCrLf
        msg += "encasillado no debe estar en cero." & vbCrLf & vbCrLf
        msg += "N O T A" & vbCrLf & vbCrLf
        msg += "Si la entrada es de un pago que requiere o lleva otro tipo de" & vbCrLf
        msg += "porciento, ignore este mensaje y marque Sí" & vbCrLf & vbCrLf
        msg += "¿Desea salvar?"
        bt0.Text = "Si"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True

        ' ck1 spans x 377 to 572, the row where bt3 and bt2 would sit. Both stay hidden here, so
        ' nothing overlaps the checkbox.
        ck1.Visible = True

    End Sub

    ''' <summary>
    ''' Blank line before the numbered causes; OK only.
    ''' </summary>
    Private Sub GenAutoErrDownLoad()
        msg = "Un error ocurrió mientras se intentaba bajar el update" & vbCrLf
        msg += "Las posibles causas son:" & vbCrLf & vbCrLf
        msg += "1) El Archivo de Update no existe en el Server" & vbCrLf
        msg += "2) Problemas con la conexión al Internet"
    End Sub

    ''' <summary>
    ''' Reversed captions: bt0 Si returns 0 and means load the saved default.
    ''' </summary>
    Private Sub TraerDefault()
        msg = "¿Está seguro de traer la Configuración Default" & vbCrLf
        msg += " que habia salvado previamente?"
        bt0.Text = "Si"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True

    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub ConfCKDone()
        msg = "Su configuracion de cheques fue salvada"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NothingOnTemp()
        msg = "No hay nada en pantalla para salvar"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub ConfComproDone()
        msg = "Su configuracion de comprobantes fue salvada"
    End Sub

    ''' <summary>
    ''' Blank line after the first sentence; OK only.
    ''' </summary>
    Private Sub NoDratavioCkDefault()
        msg = "Falta el archivo de configuración original de Orbis Soft." & vbCrLf & vbCrLf
        msg += "Reinstale o solicite el archivo a Orbis Soft " & vbCrLf
        msg += "a soporte@orbissoft.example"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub FaltaArchivoPDF()
        msg = "Falta el archivo de configuración original DratavioEspDc.spsc para" & vbCrLf
        msg += "la impresion del cheque o el Preview, reinstale el programa" & vbCrLf
        msg += "o envíe un email a soporte@orbissoft.example -solcitándolo."
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub CkConfNotDone()
        msg = "Si desea imprimir cheques primero tiene que configurar" & vbCrLf
        msg += "el cheque en la opción del menú en la barra superior"
    End Sub

    ''' <summary>
    ''' Seven lines with a blank line before the note; OK only.
    ''' </summary>
    Private Sub Dir2NoNeeded()
        msg = "Para la dirección en esta parte del cheque no hace falta" & vbCrLf
        msg += "incluir Direccion 2, Ciudad, País o Zona Postal; sólo la línea" & vbCrLf
        msg += "de Direccion 1, las demás caen en su lugar automáticamente." & vbCrLf & vbCrLf
        msg += "Nota: Puede ponerlos si desea, pero si algún contratado no" & vbCrLf
        msg += "tiene dirección en la línea 2, en la impresion verá la línea" & vbCrLf
        msg += "de Dirección 1, luego una línea en blanco y luego las demás" & vbCrLf
        msg += "líneas y eso no se ve bien en el cheque, pero es su decisión"

    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub FaltaNoCk()
        msg = "Falta el número de cheque, éntrelo en el encasillado arriba"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub Falta1erCod()
        msg = "Falta marcar el 1er contratado en el listado izquierdo"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub DebeEscogerEEmail()
        msg = "No existe ningún empleado escogido"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub NoDefaultExist()
        msg = "No existe configuración salvada previamente. Para" & vbCrLf
        msg += "salvarla la próxima vez presione el botón de " & vbCrLf
        msg += "Salvar Default, al lado de Salvar Configuración"
    End Sub

    ''' <summary>
    ''' Reached by keys "mUpdate" and "SPPRUpdate". bt0 Ahora No returns 0 and bt1 Bajarla returns
    ''' 1.
    ''' </summary>
    Private Sub mUpdate()
        msg = "Un nueva Revisión (update) está disponible para ser" & vbCrLf
        msg += "bajada de nuestro website y luego aplicada"
        bt0.Text = "Ahora No"
        bt1.Text = "Bajarla"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub ErrorCorrupcion()
        msg = "¡Aparentemente la data de esta compañía está corrupta, sugerimos hacer" & vbCrLf
        msg += "un restore de un backup previo, o convertir esa compañía nuevamente!"
    End Sub

    ''' <summary>
    ''' bt0 No Cerrar returns 0, meaning keep running, and bt1 Cerrar Programa returns 1. The dialog
    ''' itself has no timer; the text only describes the prompt.
    ''' </summary>
    Private Sub CierreInactivo()
        msg = "¡No hemos recibido actividad en el programa de Servicios Prestados por más" & vbCrLf
        msg += "de 5 minutos, el programa se cerrará a no ser que presione No Cerrar!"
        bt0.Text = "No Cerrar"
        bt0.Visible = True
        bt1.Text = "Cerrar Programa"
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub mDemoRestricted()
        msg = "¡Esto es un Demo, la opción que desea sólo se puede utilizar en una versión completa!"
    End Sub

    ''' <summary>
    ''' Identical text to WrongEmail under a separate key.
    ''' </summary>
    Private Sub CSIPag1Email()
        msg = "Corrija la dirección de Email, debe ser una dirección válida" & vbCrLf _
        & "y debe tener '@' y la palabra: .com .net .org, u otra" & vbCrLf _
        & "extensión válida"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub PrinterError()
        msg = "Aparentemente hay un problema con su impresora" & vbCrLf
        msg += "sugerimos escoger otra o instalar una nueva"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub DebeConfComp()
        msg = "¡Debe configurar los comprobantes o cheques primero!" & vbCrLf
        msg += "Esto lo hace en le menu de Configuración"
    End Sub

    ''' <summary>
    ''' Public like the three report-selection routines below, and like them effective only when
    ''' reached through Load.
    ''' </summary>
    Public Sub EscojaDep()
        msg = "Escoja el Departamento por el cual desea los" & vbCrLf
        msg += "totales, antes de procesar el informe"
    End Sub

    ''' <summary>
    ''' Project variant of the report-selection notice.
    ''' </summary>
    Public Sub EscojaPro()
        msg = "Escoja el Proyecto por el cual desea los" & vbCrLf
        msg += "totales, antes de procesar el informe"
    End Sub

    ''' <summary>
    ''' Category variant of the report-selection notice.
    ''' </summary>
    Public Sub EscojaCat()
        msg = "Escoja la Categoría por la cual desea los" & vbCrLf
        msg += "totales, antes de procesar el informe"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Public Sub EscojaMeses()
        msg = "Escoja el mes de comienzo y de terminación"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoExisteData()
        msg = "No existe Data para el período escogido"
    End Sub

    ''' <summary>
    ''' bt0 Cancelar returns 0 and bt1 Continuar returns 1.
    ''' </summary>
    Private Sub NumConfCam()
        msg = "El número de confirmación previamente procesado no" & vbCrLf
        msg += "es igual que el entrado para este nuevo proceso" & vbCrLf & vbCrLf
        msg += "El sistema cambiará el mismo en el récord de cada empleado"
        bt0.Text = "Cancelar"
        bt1.Text = "Continuar"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Begins with "!Opps!" and a blank line; OK only.
    ''' </summary>
    Private Sub ResetTableTot()
        msg = "!Opps!" & vbCrLf & vbCrLf
        msg += "Se corrigió un problema en la tabla de totales" & vbCrLf & vbCrLf
        msg += "Por favor, corra la opción de Reconstrucción" & vbCrLf
        msg += "de Datos en el menú de Mantenimiento y luego" & vbCrLf
        msg += "puede tirar el reporte deseado en esta pantalla."
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoExitenDedEsosMeses()
        msg = "No existen deducciones para el mes o meses escogidos"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub QBWAbrirsePrimero()
        msg = "¡Quickbooks debe abrirse primero!"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1, so answer 1 means export despite the name mismatch.
    ''' </summary>
    Private Sub ExpNoLaMismaComp()
        msg = "¡La compañía abierta en Quickbooks no tiene el mismo nombre " & vbCrLf
        msg += " que la compañía utilizada previamente con este cliente!" & vbCrLf & vbCrLf
        msg += "¿Desea Continuar de todos modos?"
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1. The trailing vbCrLf leaves an empty last line.
    ''' </summary>
    Private Sub FechaYaTrasladada()
        msg = "¡La Nómina escogida fue trasladada previamente!" & vbCrLf & vbCrLf
        msg += "¿Desea trasladarla nuevamente?" & vbCrLf
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub QBWNoHayCuentaBanco()
        msg = "¡No ha escogido una cuenta de Banco en el combo" & vbCrLf
        msg += "para esos efectos. Si no aparecen cuentas en ese" & vbCrLf
        msg += "combo, al menos una debe crear en Quickbooks"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub QBWSelectUnaNominaPrimero()
        msg = "Primero seleccione una fecha de pagos"
    End Sub

    ''' <summary>
    ''' Blank lines split the three parts; OK only.
    ''' </summary>
    Private Sub QBWFechaCierre()
        msg = "¡Quickbooks tiene una fecha de cierre establecida por el Administrador!" & vbCrLf & vbCrLf
        msg += "Para poder registrar los cheques de la nómina escogida la fecha " & vbCrLf
        msg += "tiene que ser cambiada a una fecha previa a la fecha de los cheques" & vbCrLf & vbCrLf
        msg += "¡Comuníquese con el administrador de Quickbooks!"

    End Sub

    ''' <summary>
    ''' Four lines, OK only.
    ''' </summary>
    Private Sub QBWExpClosingDate()
        msg = "No se pueden salvar los cheques a Quickbooks porque la" & vbCrLf
        msg += "fecha de cierre es posterior a la fecha de los pagos" & vbCrLf
        msg += "a trasladar. Solicite al Administrador que remueva esa " & vbCrLf
        msg += "fecha en Quickbooks antes de intentarlo nuevamente"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub QBWNoCuentaServiciosPrestados()
        msg = "Para la exportación a Quickbooks hace falta tener en este programa la" & vbCrLf
        msg += "cuenta de 'Servicios Prestados', dentro de la categoría de Expense."
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub F480FileAbiertoEnExcel()
        msg = "Por favor, cierre el archivo que tiene abierto en Excel" & vbCrLf
        msg += "no puedo continuar creando el archivo por esa razón"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub FaltaNumeroSerie()
        msg = "El número de Control es requerido someterlo completo" & vbCrLf
        msg += "para procesar las 480.6x; éntrelo e intente otra vez"
    End Sub

    ''' <summary>
    ''' The last line depends on AnoInUse, and the two conditions cover every year, so exactly one
    ''' applies. For 2018 or later it asks for ten digits; for 2017 it asks for six.
    ''' </summary>
    Private Sub FaltaNumeroConfRadElec()
        msg = "El número de Confirmación de Radicación Electrónica" & vbCrLf
        msg += "es requerido para para procesar las 480, éste" & vbCrLf
        If AnoInUse >= 2018 Then _
        msg += "requiere una letra a la izquierda y diez números"
        If AnoInUse < 2018 Then _
        msg += "requiere una letra a la izquierda y seis números"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub NadieEnPrintList480()
        msg = "No hay ningún subcontratado en el listado de impresión" & vbCrLf
        msg += "puede escoger los deseados del listado a la izquierda"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub NadieEnPrintList480Anadir()
        msg = "No hay ningún subcontratado escogido y marcado azul en" & vbCrLf
        msg += "el listado de la derecha cuando es añadir o enmendar"
    End Sub

    ''' <summary>
    ''' Blank line before the location hint; OK only.
    ''' </summary>
    Private Sub F480ReqNumAcceso()
        msg = "Debe entrar el códido de Acceso provisto" & vbCrLf
        msg += "por el Departamento de Hacienda." & vbCrLf & vbCrLf
        msg += "El encasillado está a lado del boton de" & vbCrLf
        msg += "Exportar a Excel"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1, so answer 1 means overwrite.
    ''' </summary>
    Private Sub F480FileExiste()
        msg = "El archivo para exportación de este período" & vbCrLf
        msg += "ya existe en el folder, ¿Desea sustituir?" & vbCrLf & vbCrLf
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub F480MagCancelado()
        msg = "El proceso del sistema magnético fue cancelado por" & vbCrLf
        msg += "el usuario, no se ha sustituido archivo alguno"
    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1.
    ''' </summary>
    Private Sub F480ImpListadoSiNo()
        msg = "¿Desea Imprimir un listado de las" & vbCrLf
        msg += "formas 480 que acaba de procesar?"

        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Four lines, OK only.
    ''' </summary>
    Private Sub EscTipoNeg()
        msg = "Debe escoger el tipo de negocio, parte inferior de" & vbCrLf
        msg += "la pantalla de Crear/Editar Compañia, aunque esté" & vbCrLf
        msg += "marcado, presione nuevamente la opción deseada y " & vbCrLf
        msg += "luego, presione ACTUALIZAR DATOS"
    End Sub

    ''' <summary>
    ''' bt0 Cancelar returns 0 and bt1 Continuar returns 1. Setting bt1 before bt0 makes no
    ''' difference, since both are set before the form is painted.
    ''' </summary>
    Private Sub SeguroEnmendar480()
        msg = "¿Está seguro de enmendar esta(s) 480.x?" & vbCrLf & vbCrLf
        msg += "Se requiere un nuevo numero de control y ese será" & vbCrLf
        msg += "el número que se utilizará en lo sucesivo para" & vbCrLf
        msg += "tirar copias de 480 y/o para informes" & vbCrLf & vbCrLf
        msg += "¿Entró el nuevo número de control inicial?"

        bt1.Text = "Continuar"
        bt0.Text = "Cancelar"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Blank line before the hint; OK only.
    ''' </summary>
    Private Sub F480EnmendadaNoRazon()
        msg = "Todas las 480.x que vaya a enmendar requieren una razón" & vbCrLf
        msg += "para el cambio entrada en la columna para esos efectos." & vbCrLf & vbCrLf
        msg += "Puede marcar la línea de usar la misma Razón para todos"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub F480EnmendadaLaPrimeraLlena()
        msg = "Si marca la misma razón para todos, tiene que entrar" & vbCrLf
        msg += "en la primera línea, la razón de la enmienda"
    End Sub

    ''' <summary>
    ''' valor fills the form name and v1 the folder, each followed by a blank line. bt0 No returns 0
    ''' and bt1 Sí returns 1, so answer 1 means print.
    ''' </summary>
    Private Sub F4806B1Imprimir()
        msg = "El PDF de la " & valor & " fue salvado al folder" & vbCrLf & vbCrLf
        msg = msg & v1 & vbCrLf & vbCrLf
        msg += "¿Desea imprimir la forma?"
        bt1.Text = "Sí"
        bt0.Text = "No"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Several blank-line-separated parts; OK only.
    ''' </summary>
    Private Sub NoExistenTemplate()
        msg = "Faltan los Templates de Excel para hacer la exportación;" & vbCrLf
        msg += "usualmente se copian durante la instalacion al folder" & vbCrLf & vbCrLf
        msg += "Zenvorio\Dratavio.spsc\DratavioFiles" & vbCrLf & vbCrLf
        msg += "Puede ser que se hayan borrado manualmente." & vbCrLf & vbCrLf
        msg += "Puede solicitarlos a Orbis Soft por medio de Email cuando" & vbCrLf
        msg += "lo haga indique que son Templates de Excel para " & vbCrLf
        msg += "la exportación de las 480"
    End Sub

    ''' <summary>
    ''' Long three-part notice; OK only.
    ''' </summary>
    Private Sub NumControlElUsuario()
        msg = "A partir del 2018 es el usuario quien determina los números" & vbCrLf
        msg += "de control para utilizarse en la exportación y el sistema" & vbCrLf
        msg += "guarda el número en el récord del empleado" & vbCrLf & vbCrLf
        msg += "En cuanto al número inicial, si ya había hecho una exportación," & vbCrLf
        msg += "el sistema utiliza los números exportados previamente, por lo" & vbCrLf
        msg += "que los números en ocasiones no parecen estar en secuencia." & vbCrLf & vbCrLf
        msg += "Usted puede borrar los números presionando la opción abajo" & vbCrLf
        msg += "para estos efectos"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoExisten4807ACreadas()
        msg = "Para el año escogido no existen 480.7A creadas aún"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub LlenarNombreoSegSocIHip()
        msg = "Ambas líneas Seguro Social y nombre del co-deudor" & vbCrLf
        msg += "tienen que estar llenas o ninguna de las dos"
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub Completar4807A()
        msg = "Si es una Forma Enmendada, tiene que entrar fecha," & vbCrLf
        msg += "Razón del cambio y número de control previo"
    End Sub

    ''' <summary>
    ''' FileToSave is shown alone after a blank line. The text only reports the name; nothing is
    ''' saved here.
    ''' </summary>
    Private Sub F480ArcSalvadoA()
        msg = "Exportación terminada, su archivo se salvo a su Desktop, bajo el nombre:" & vbCrLf & vbCrLf
        msg += FileToSave
    End Sub

    ''' <summary>
    ''' Public, but effective only through Load like the other routines.
    ''' </summary>
    Public Sub F480MagNotEqual()
        msg = "La cantidad depositada no concuerda, el encasillado" & vbCrLf
        msg += "verde tiene que estar en cero"
    End Sub

    ''' <summary>
    ''' The button hint is added only when AnoInUse is 2021 or later. For 2020 the text ends after
    ''' the blank line, leaving two empty lines at the bottom.
    ''' </summary>
    Public Sub F480MagPerCont()
        msg = "Se requiere Persona de Contacto, Posición y dirección" & vbCrLf
        msg += "de Email, y tiene que ser más de un caracter." & vbCrLf & vbCrLf
        If AnoInUse >= 2021 Then _
        msg += "Presione el botón abajo para entrar esta información"
    End Sub

    ''' <summary>
    ''' Public notice, OK only.
    ''' </summary>
    Public Sub ExcelNoExiste()
        msg = "No existe Excel instalado en esta máquina" & vbCrLf
        msg += "no se puede utilizar esta opción"
    End Sub

    ''' <summary>
    ''' Public notice, OK only.
    ''' </summary>
    Public Sub NoExcelThisYear()
        msg = "Este año la exportación a Excel no fue preparada por" & vbCrLf
        msg += "el Departamento de Hacienda por lo cual no ha sido" & vbCrLf
        msg += "incluida en este programa"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoReadyEseAno()
        msg = "Ese año aún no está programado, escoja otro año"
    End Sub

    ''' <summary>
    ''' Reversed captions: bt0 Sí returns 0 and means delete the numbers, while bt1 No returns 1.
    ''' </summary>
    Private Sub SeguroBorrarNumSerie()
        msg = "¿Está seguro de borar los números de Control?" & vbCrLf & vbCrLf
        msg = msg & "Si ya sometió electrónicamente, borrar estos " & vbCrLf
        msg = msg & "números puede causar problemas posteriores si" & vbCrLf
        msg = msg & "desea luego imprimir una o más formas."

        bt0.Text = "Sí"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' bt0 OK returns 0 and bt1 Ordenar returns 1. bt0 is set to OK explicitly even though Load
    ''' already did, so the pair is defined within the routine.
    ''' </summary>
    Private Sub DemoNoInactivar()
        msg = "Esta es una versión limitada, para utilizar esta opción" & vbCrLf
        msg += "se requiere que esta copia esté registrada. Usted puede" & vbCrLf
        msg += "obtener un registro al ordenar una versión completa al" & vbCrLf
        msg += "presionar el botón 'Ordenar' abajo, Ok para salir" & vbCrLf
        bt0.Text = "OK"
        bt1.Text = "Ordenar"

        bt0.Visible = True
        bt1.Visible = True

    End Sub

    ''' <summary>
    ''' Same OK/Ordenar mapping: answer 1 means Ordenar.
    ''' </summary>
    Private Sub DemoConfChequesNo()
        msg = "En esta versión limitada usted sólo puede utilizar la" & vbCrLf
        msg += "configuración Default que trae el programa. ¡No puede" & vbCrLf
        msg += "salvar esta configuración!" & vbCrLf & vbCrLf
        msg += "Puede ordenar una versión completa al presionar" & vbCrLf
        msg += "el botón 'Ordenar' abajo, Ok para salir" & vbCrLf
        bt0.Text = "OK"
        bt1.Text = "Ordenar"

        bt0.Visible = True
        bt1.Visible = True

    End Sub

    ''' <summary>
    ''' Same OK/Ordenar mapping. The limit of 5 appears only in the text.
    ''' </summary>
    Private Sub DemoNoMasDe5()
        msg = "¡En esta versión limitada usted sólo puede" & vbCrLf
        msg += "entrar un máximo de 5 subcontratados!" & vbCrLf & vbCrLf
        msg += "Puede ordenar una versión completa al presionar" & vbCrLf
        msg += "el botón 'Ordenar' abajo, Ok para salir" & vbCrLf
        bt0.Text = "OK"
        bt1.Text = "Ordenar"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Reversed captions: bt0 Si returns 0 and means remove the password.
    ''' </summary>
    Private Sub SegEliminarCsna()
        msg = "¿Está seguro de eliminar la contraseña?"
        bt0.Text = "Si"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True

    End Sub

    ''' <summary>
    ''' bt0 No returns 0 and bt1 Sí returns 1, so answer 1 means overwrite.
    ''' </summary>
    Private Sub PagoDirExiste()
        msg = "El archivo para Pago Directo que desea procesar" & vbCrLf
        msg += "ya existe en el folder, ¿Desea sustituir?" & vbCrLf & vbCrLf
        bt0.Text = "No"
        bt1.Text = "Sí"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub ErrorPagDirEmp()
        msg = "Debe completar los campos, el número de ruta" & vbCrLf
        msg += "y el número de cuenta son requeridos, así como" & vbCrLf
        msg += "escoger tipo de cuenta y Pre Notes"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub YaTodosTienePreNotes()
        msg = "Todos los empleados en esta nómina tienen su Pre-Nota" & vbCrLf
        msg += "enviada; si desea enviarla nuevamente, actualice el" & vbCrLf
        msg += "récord del empleado y cambie la Pre-Nota a número 1"
    End Sub

    ''' <summary>
    ''' Three lines, OK only.
    ''' </summary>
    Private Sub HuboProblemasPreNotes()
        msg = "El proceso ha generado un error, verifique los récord" & vbCrLf
        msg += "de empleados en esta nómina que tengan la información" & vbCrLf
        msg += "adecuada"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub ArchivoEnUso()
        msg = "El archivo a salvar está en uso, debe cerrarlo o tratar otro trimestre"

    End Sub

    ''' <summary>
    ''' Public two-line notice, OK only.
    ''' </summary>
    Public Sub ETieBankRoutingWrong()
        msg = "Ese número de Ruta de Banco no existe en el mundo;" & vbCrLf
        msg += "verifique los números entrados y trate otra vez."
    End Sub

    Private Sub EscogerunaCompania()
        msg = "¡Debe escoger al menos una compañía para continuar con el "
        ' FlagM = 1 ends the sentence with "Backup!". Any other value, such as 0 or 2, ends it
        ' with "Restore!".
        If FlagM = 1 Then
            msg += "Backup!"
        Else
            msg += "Restore!"
        End If
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub BackCompletado()
        msg = "¡El Backup de su Compañía o Compañías escogidas, ha sido completado!"
    End Sub

    ''' <summary>
    ''' Blank line before the hint; OK only.
    ''' </summary>
    Private Sub BackError()
        msg = "¡Lamentamblemente hubo algun error en el proceso y no se completó!" & vbCrLf & vbCrLf
        msg += "¡Verifique que no usó acentos o caracteres especiales!"
    End Sub

    ''' <summary>
    ''' Reversed captions: bt0 Si returns 0 and means go ahead with the restore.
    ''' </summary>
    Private Sub SeguroContinuarRestore()
        msg = "¡La rutina sustuirá el archivo o archivos escogidos en su totalidad!" & vbCrLf & vbCrLf
        msg += "¿Seguro de continuar?"
        bt0.Text = "Si"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Reversed captions: bt0 Si returns 0 and means cancel the routine.
    ''' </summary>
    Private Sub EstaSegCancelarRec()
        msg = "¿Está seguro de Cancelar esta Rutina?"
        bt0.Text = "Si"
        bt1.Text = "No"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub RestoreCompletado()
        msg = "¡La restauración ha sido completada con éxito!"
    End Sub

    ''' <summary>
    ''' Single line, OK only.
    ''' </summary>
    Private Sub NoFileBackup()
        msg = "¡No encuentro el archivo de backup que desea!"
    End Sub

    ''' <summary>
    ''' bt0 Salir returns 0 and bt1 Continúar returns 1, so only answer 1 leads to deletion.
    ''' </summary>
    Private Sub BorrarBackups()
        msg = "¡Si continúa se borrarán los backups existentes!" & vbCrLf
        msg += "Esta rutina no es deseleccionar, es borrar."
        bt0.Text = "Salir"
        bt1.Text = "Continúar"

        bt0.Visible = True
        bt1.Visible = True
    End Sub

    ''' <summary>
    ''' Two lines, OK only.
    ''' </summary>
    Private Sub ReconsTot()
        msg = "Hay un error en la tabla de Totales, sugerimos que corra" & vbCrLf
        msg += "la Reconstrucción de Datos en el menú de Mantenimiento"
    End Sub

    'Buttons

    Private Sub bt0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt0.Click
        ' ck1 is only ever visible in PorDebajoDel7. A checked box sets Flgv(2) to "1", while an
        ' unchecked box leaves Flgv(2) as it was rather than clearing it.
        If ck1.Checked = True Then Flgv(2) = "1"
        answer = 0
        ' Disposing ends the dialog, so answer must be written before this line. DialogResult is
        ' never set, so the caller learns the choice only from answer.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt1.Click
        ' Same checkbox rule as bt0, so ticking ck1 is recorded whichever of the two visible
        ' buttons is pressed.
        If ck1.Checked = True Then Flgv(2) = "1"
        answer = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt2.Click
        ' No ck1 check here: bt2 and ck1 are never visible in the same message.
        answer = 2
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt3.Click
        ' Returns 3; like bt2 it ignores ck1 and disposes the form straight after setting answer.
        answer = 3
        Me.Close()
        Me.Dispose()
    End Sub

End Class
