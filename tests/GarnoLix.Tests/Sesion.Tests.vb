' (experimento temporal)
Public Class ExpTests
    <Fact>
    Public Sub Exp()
        Dim u = "exp_" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key, username, role, active) VALUES (@t,@u,'admin',1)", "@t", Tenant, "@u", u)
        Sesion(u)
        Dim db = Compania("exp")
        Ejecutar("INSERT INTO sp_admin.sp_last_company (tenant_key, username, db_name) VALUES (@t,@u,@d)", "@t", Tenant, "@u", u, "@d", db)
        Dim forms = GetType(MdiMain).Assembly.GetType("GarnoLix.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Dim mdi As MdiMain = Campo(forms, "MdiMain")
        Dim log As New List(Of String)
        mdi.Show()
        For i = 1 To 30 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        Dim ms As Form = Campo(forms, "MainScreen")
        Dim estado = Function() String.Join(" ", {"lb01", "Panel1", "ug1", "LbPicture01", "Label7"}.Select(Function(n) n & "=" & CType(Campo(ms, n), Control).Bounds.ToString & "/" & CType(Campo(ms, n), Control).Font.SizeInPoints))
        AddHandler ms.Resize, Sub() log.Add($"MS resize {ms.ClientSize} {ms.WindowState}")
        log.Add("MS " & ms.ClientSize.ToString & " " & estado())
        For vuelta = 1 To 2
        mdi.TrabajarConContratados()
        For i = 1 To 30 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        Dim ct As Form = Campo(forms, "Contratados")
        log.Add("CT " & ct.WindowState.ToString & " " & ct.ClientSize.ToString)
        Clic(Campo(ct, "ub26"))
        For i = 1 To 30 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        log.Add("MS " & ms.ClientSize.ToString & " " & estado())
        ms.WindowState = FormWindowState.Maximized
        For i = 1 To 10 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        log.Add("MS " & ms.ClientSize.ToString & " " & estado())
        Next
        IO.File.WriteAllLines("/tmp/exp.log", log)
    End Sub
End Class
