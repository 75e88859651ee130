' Stand-in for the FEM solver meansoptxp.exe: no FEM solution. It reads jobfile (line 2 the FEM
' input, line 3 the STA output) and writes an STA file with zero results for the FEM file's nodes,
' supports and load cases, in the format that sta_datei_einladen reads. Each start is reported in
' stubs.log in the working folder.
Module meansoptxp
    Sub Main(ByVal args() As String)
        File.AppendAllText("stubs.log", "meansoptxp: " & String.Join(" ", args) & vbLf)
        Dim job() As String = File.ReadAllLines("jobfile")
        Dim z() As String = File.ReadAllLines(job(1))(0).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim neck As Integer = Val(z(0))
        Dim nrand As Integer = Val(z(4))
        Dim nlast As Integer = Val(z(5))
        Dim sw As New StreamWriter(job(2))
        sw.WriteLine(neck & " " & nlast)
        For c As Integer = 1 To nlast
            For i As Integer = 1 To neck
                sw.WriteLine("0 0 0" & String.Concat(Enumerable.Repeat(" 0", 14)))
            Next
            For i As Integer = 1 To nrand
                sw.WriteLine("0")
            Next
        Next
        sw.Close()
        Console.WriteLine("meansoptxp stand-in: zero results for " & neck & " nodes in " & job(2))
    End Sub
End Module
