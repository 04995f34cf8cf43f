' Stand-in for GsEnvioAtm, an outside program (sends DrasaRa data to the Welrolor web sites) that
' CALRALIX starts with Process.Start. It does no sending: it records that it ran and with what,
' appending one line "yyyy-MM-dd HH:mm:ss <folder> <command line>" to GsEnvioAtm.log beside the
' exe, and ends with exit code 0.
Module GsEnvioAtm

    Sub Main()
        Dim sLog As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GsEnvioAtm.log")
        File.AppendAllText(sLog, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Environment.CurrentDirectory & " " & _
                           String.Join(" ", Environment.GetCommandLineArgs().Skip(1)) & Environment.NewLine)
    End Sub

End Module
