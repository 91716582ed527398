' A stand-in for Microsoft.VisualBasic's Shell, compiled only when the build is not on Windows (see
' the .vbproj). Mono's Shell starts the named file as a program, and a Windows batch file cannot be
' started here: the command interpreter that runs it on Windows is missing. This one runs the batch's
' commands in order with sh, without their carriage returns, on the program's own input and output.
Module Interaction
    Public Function Shell(ByVal PathName As String, ByVal Style As AppWinStyle, ByVal Wait As Boolean) As Integer
        Dim Commands As String = File.ReadAllText(PathName).Replace(vbCr, "")
        Dim Batch As Process = Process.Start(New ProcessStartInfo("sh", "-c """ & Commands.Replace("""", "\""") & """") With {.UseShellExecute = False})
        If Not Wait Then Return Batch.Id
        Batch.WaitForExit()
        Return 0
    End Function
End Module
