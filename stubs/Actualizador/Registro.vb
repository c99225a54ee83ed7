' Stands in for the updater programs that the program starts and that cannot be had here:
' LoaderActualizacion.exe (downloads and installs the modules' updates) and
' Actualizacion\acActualizador17_0.exe (installs the updater itself). It only records that it ran,
' and with which arguments, as a line of the .log file of the same name beside itself.
Module Registro

    Sub Main(ByVal args As String())
        Dim programa As String = Reflection.Assembly.GetEntryAssembly().Location
        IO.File.AppendAllText(IO.Path.ChangeExtension(programa, ".log"),
                              Now.ToString("s") & " " & String.Join(" ", args) & Environment.NewLine)
    End Sub

End Module
