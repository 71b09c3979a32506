' (experimento temporal)
Public Class ExpTests
    <Fact>
    Public Sub Exp()
        Sesion()
        Dim db = Compania("exp")
        Ejecutar($"UPDATE `{db}`.sysdat SET sCsna=@c", "@c", DratavioFunctions.ConvPalabraToAlf("clave1"))
        Database.OpenDatabase()
        Database.ReadDatosSys()
        Dim log As New List(Of String)
        Variables.FicE = 101
        Dim forms = GetType(MdiMain).Assembly.GetType("GarnoLix.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Dim t As New Windows.Forms.Timer With {.Interval = 300}
        Dim n = 0
        AddHandler t.Tick, Sub()
                               n += 1
                               Dim f As Form = Campo(forms, "Contrasena")
                               Dim tb As TextBox = Campo(f, "tbCsna1")
                               tb.Text = If(n < 3, "mala", "clave1")
                               Llamar(f, "tbCsna1_KeyDown", tb, New KeyEventArgs(Keys.Enter))
                               log.Add($"tick {n} FicE={Variables.FicE} disposed={f.IsDisposed} visible={f.Visible}")
                               If n > 8 Then t.Stop() : f.Close()
                           End Sub
        t.Start()
        Dim c As Form = Campo(forms, "Contrasena")
        c.ShowDialog()
        t.Stop()
        log.Add("returned n=" & n & " FicE=" & Variables.FicE)
        IO.File.WriteAllLines("/tmp/exp.log", log)
    End Sub
End Class
