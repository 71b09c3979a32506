''' <summary>
''' "Datos Especialista": entra y guarda los datos del preparador en FilesDef.DatosPrep, que
''' FilesDef.DatosPrepXmlLoad/DatosPrepXmlSave leen y escriben (DratavioDatosPrep.sppr del usuario).
''' </summary>
Public Class DatosEsp

    ' Se lee cada vez que se muestra (la instancia por defecto puede volver a mostrarse)
    Private Sub DatosEsp_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires when the form is hidden, so this returns early and loads only
        ' when the form becomes visible.
        If Not Me.Visible Then Exit Sub
        ' The data is reloaded from the file on every show, so edits that were never saved in an
        ' earlier showing are dropped.
        FilesDef.DatosPrepXmlLoad()
        Dim d As FilesDef.DatosPreparador = FilesDef.DatosPrep
        tbEspNom.Text = d.EspNom
        tbEspTitulo.Text = d.EspTitulo
        tbEspDir1.Text = d.EspDir1
        tbEspDir2.Text = d.EspDir2
        tbEspMun.Text = d.EspMun
        tbEspPais.Text = d.EspPais
        tbEspZip.Text = d.EspZip
        tbEspTel.Text = d.EspTel
        tbEspSS.Text = d.EspSS
        tbEspReg.Text = d.EspReg
        tbEspPTIN.Text = d.EspPTIN
        tbEspNomPatr.Text = d.EspNomPatr
        tbEspSSPatr.Text = d.EspSSPatr
        tbEspUsername.Text = d.EspUsername
        tbEspPassword.Text = d.EspPassword
        tbPersonaContacto.Text = d.PersonaContacto
        tbTelContactoVox.Text = d.TelContactoVox
        tbTelContactoExt.Text = d.TelContactoExt
        tbTelContactoFax.Text = d.TelContactoFax
        tbPersonaEmail.Text = d.PersonaEmail
        ckEspCProp.Checked = d.EspCProp
        ckEspImpDatos.Checked = d.EspImpDatos
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Nombre, dirección, municipio y zip son requeridos
        If tbEspNom.Text.Trim() = "" OrElse tbEspDir1.Text.Trim() = "" OrElse
           tbEspMun.Text.Trim() = "" OrElse tbEspZip.Text.Trim() = "" Then
            ' Each validation failure shows its message and exits the sub, which leaves the form
            ' open for correction; nothing is saved until every check passes.
            Mensaje("DatosEspReq")
            Exit Sub
        End If

        ' Seguro social del especialista: ni consecutivo ni repetitivo (Variables.VerifySSConsResp)
        Variables.c = tbEspSS.Text.Trim()
        Variables.VerifySSConsResp()
        ' The save stops whenever VerifySSConsResp leaves Variables.cuz at 5, and focus moves to
        ' the field that failed.
        If Variables.cuz = 5 Then
            Mensaje("DatosEspSSEsp")
            tbEspSS.Focus()
            Exit Sub
        End If

        ' Seguro social patronal: las reglas de Variables.VerifySSPatronal y requiere el nombre
        Variables.c = tbEspSSPatr.Text.Trim()
        Variables.VerifySSPatronal()
        ' The same Variables.c and Variables.cuz pair is reused for the patronal number, so c must
        ' be set before each Verify call.
        If Variables.cuz = 5 Then
            Mensaje("DatosEspSSCorp")
            tbEspSSPatr.Focus()
            Exit Sub
        End If
        ' A blank patronal number with a name passes. A patronal number without a name does not.
        If tbEspSSPatr.Text.Trim() <> "" AndAlso tbEspNomPatr.Text.Trim() = "" Then
            Mensaje("ESPNecNombreCorp")
            tbEspNomPatr.Focus()
            Exit Sub
        End If

        ' Para imprimirlos en las formas hace falta un número de identificación y el registro
        If ckEspImpDatos.Checked AndAlso
           ((tbEspSS.Text.Trim() = "" AndAlso tbEspSSPatr.Text.Trim() = "") OrElse tbEspReg.Text.Trim() = "") Then
            ' With printing checked, at least one of the two numbers and the registro are needed:
            ' blank SS, patronal filled and registro filled passes, but a blank registro always
            ' fails.
            Mensaje("EtieDatosEsp")
            Exit Sub
        End If

        Dim d As FilesDef.DatosPreparador = FilesDef.DatosPrep
        d.EspNom = tbEspNom.Text.Trim()
        d.EspTitulo = tbEspTitulo.Text.Trim()
        d.EspDir1 = tbEspDir1.Text.Trim()
        d.EspDir2 = tbEspDir2.Text.Trim()
        d.EspMun = tbEspMun.Text.Trim()
        d.EspPais = tbEspPais.Text.Trim()
        d.EspZip = tbEspZip.Text.Trim()
        d.EspTel = tbEspTel.Text.Trim()
        d.EspSS = tbEspSS.Text.Trim()
        d.EspReg = tbEspReg.Text.Trim()
        d.EspPTIN = tbEspPTIN.Text.Trim()
        d.EspNomPatr = tbEspNomPatr.Text.Trim()
        d.EspSSPatr = tbEspSSPatr.Text.Trim()
        d.EspUsername = tbEspUsername.Text.Trim()
        ' The password is stored exactly as typed, without trimming.
        d.EspPassword = tbEspPassword.Text
        d.PersonaContacto = tbPersonaContacto.Text.Trim()
        d.TelContactoVox = tbTelContactoVox.Text.Trim()
        d.TelContactoExt = tbTelContactoExt.Text.Trim()
        d.TelContactoFax = tbTelContactoFax.Text.Trim()
        d.PersonaEmail = tbPersonaEmail.Text.Trim()
        d.EspCProp = ckEspCProp.Checked
        d.EspImpDatos = ckEspImpDatos.Checked
        ' d is written back before saving, so the save sees the edits whether DatosPreparador is a
        ' value or a reference type.
        FilesDef.DatosPrep = d
        FilesDef.DatosPrepXmlSave()

        Mensaje("NuevosDatosSalv")
        ' Callers using ShowDialog get OK only after a successful save; Cancel just closes.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Mensaje(id As String)
        ' The message id is passed through shared state rather than as an argument, so it must be
        ' set before ShowDialog.
        Variables.MsgId = id
        ErrMsgDialog.ShowDialog()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
