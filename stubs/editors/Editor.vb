' Stand-in for the editor programs that the launcher 004_BEPro2 starts (EXE_NAME: BE6.Exe and
' BEW2.Exe). The real editors are Windows programs outside this repository. This one is built twice,
' from BE6/BE6.vbproj and BEW2/BEW2.vbproj, each with its own file version, and does one thing: it
' writes the path argument it was given (an empty line when it got none) to a text file named after
' itself next to itself (BE6.txt, BEW2.txt), then ends.
Module Editor

    Sub Main()

        Dim args() As String = Environment.GetCommandLineArgs()
        Dim strArg As String = ""
        If args.Length > 1 Then strArg = args(1)

        Dim strExe As String = Reflection.Assembly.GetExecutingAssembly().Location
        IO.File.WriteAllText(IO.Path.ChangeExtension(strExe, ".txt"), strArg & vbCrLf)

    End Sub

End Module
