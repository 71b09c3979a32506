''' <summary>
''' Builds a label from the assembly version when the form loads, reading its four parts as month,
''' day, year and build, stores it in Variables.Revision and Version, and closes on a click.
''' </summary>
Public NotInheritable Class SplashScreen
    Dim s As Integer
    Dim s1 As Integer
    Dim d As String
    Dim m As String
    Dim a As String

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Variables.c = My.Application.Info.Version.ToString
        Dim v As String
        v = Variables.c
        ' A dot at position 2 or 3 means a one- or two-digit part, so 7.15.2024.3 gives m 07, d 15
        ' and a 2024.
        s = InStr(Variables.c, ".")
        If s = 2 Then
            m = "0" & Mid(Variables.c, 1, 1)
        End If
        If s = 3 Then
            m = Mid(Variables.c, 1, 2)
        End If
        Variables.c = Mid(Variables.c, s + 1, 10)
        s = InStr(Variables.c, ".")
        If s = 2 Then
            d = "0" & Mid(Variables.c, 1, 1)
        End If
        If s = 3 Then
            d = Mid(Variables.c, 1, 2)
        End If
        Variables.c = Mid(Variables.c, s + 1, 10)
        s = InStr(Variables.c, ".")
        a = Mid(Variables.c, 1, 4)
        Variables.Revision = m & "/" & d & "/" & a
        ' The build tag takes up to two characters after the last dot of the untouched copy v,
        ' giving 07/15/2024 T:3.
        s = InStrRev(v, ".")
        a = Mid(v, s + 1, 2)
        Variables.Revision = Variables.Revision & " T:" & a & ChrW(160)
        Version.Text = Variables.Revision
    End Sub

    Private Sub SplashScreen_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        Me.Close()
    End Sub

    Private Sub MainLayoutPanel_MouseClick(sender As Object, e As MouseEventArgs)
        Me.Close()
    End Sub
End Class
