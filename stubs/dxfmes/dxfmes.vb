' Stand-in for the DXF-to-FEM converter dxfmes.exe. It reads the FEM file's name from line 2 of
' pfade.dat in its working folder and writes that file from the DXF's LINE entities: nodes merged
' by position, one two-node line element a line, in the FEM format that einladen reads.
Module dxfmes
    Sub Main(ByVal args() As String)
        Dim pfade() As String = File.ReadAllLines("pfade.dat")
        Dim fem_datei As String = pfade(1)
        Dim zeilen() As String = File.ReadAllLines(args(0))
        Dim knoten As New List(Of String)
        Dim elemente As New List(Of String)
        Dim i As Integer = 0
        While i < zeilen.Length - 1
            If zeilen(i).Trim() = "0" And zeilen(i + 1).Trim() = "LINE" Then
                Dim werte As New Dictionary(Of String, String)
                i += 2
                While i < zeilen.Length - 1 AndAlso zeilen(i).Trim() <> "0"
                    werte(zeilen(i).Trim()) = zeilen(i + 1).Trim()
                    i += 2
                End While
                Dim n1 As Integer = knoten_nummer(knoten, werte, "10", "20", "30")
                Dim n2 As Integer = knoten_nummer(knoten, werte, "11", "21", "31")
                elemente.Add("1 " & n1 & " " & n2)
            Else
                i += 1
            End If
        End While
        Dim sw As New StreamWriter(fem_datei)
        sw.WriteLine(knoten.Count & " " & elemente.Count & " 1 0 0 0")
        For Each k As String In knoten
            sw.WriteLine(k)
        Next
        ' One group: plane model, two nodes an element, a line element type (below 20).
        sw.WriteLine("2 2 10")
        For Each e As String In elemente
            sw.WriteLine(e)
        Next
        sw.Close()
        Console.WriteLine("dxfmes stand-in: " & knoten.Count & " nodes, " & elemente.Count & " elements in " & fem_datei)
    End Sub

    Function knoten_nummer(ByVal knoten As List(Of String), ByVal werte As Dictionary(Of String, String), ByVal gx As String, ByVal gy As String, ByVal gz As String) As Integer
        Dim k As String = wert(werte, gx) & " " & wert(werte, gy) & " " & wert(werte, gz)
        If Not knoten.Contains(k) Then knoten.Add(k)
        Return knoten.IndexOf(k) + 1
    End Function

    Function wert(ByVal werte As Dictionary(Of String, String), ByVal gruppe As String) As String
        If Not werte.ContainsKey(gruppe) Then Return "0"
        Return Str(Val(werte(gruppe))).Trim()
    End Function
End Module
