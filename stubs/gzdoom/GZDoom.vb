' Stand-in for the GZDoom engine, which is not rebuilt. For each -file NAME, in order, it looks for the
' file in the current folder, then in its own, and adds "loaded NAME" or "missing NAME" to gzdoom.log beside it.
Imports System.IO

Module GZDoom

    Sub Main(args As String())
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        For i As Integer = 0 To args.Length - 2
            If args(i) = "-file" Then
                Dim name As String = args(i + 1)
                Dim found As Boolean = File.Exists(name) OrElse File.Exists(Path.Combine(folder, name))
                File.AppendAllText(Path.Combine(folder, "gzdoom.log"), If(found, "loaded ", "missing ") & name & Environment.NewLine)
            End If
        Next
    End Sub

End Module
