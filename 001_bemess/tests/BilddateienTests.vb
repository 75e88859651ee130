Imports bemess

Public Class BilddateienTests
    <Fact>
    Public Sub Csv_im_Farbmodus_mit_dem_ersten_Filter_schreibt_alle_drei_Kanaele()
        Dim dateien() As String = {DxfTests.Datei("bild.csv"), DxfTests.Datei("bild.cs2"), DxfTests.Datei("bild.cs3")}
        ' Module2.csv_sichern and Module3.csv_sichern must both give the same three files, so each
        ' one gets its own deleted files and a refilled dialog queue.
        For Each sichern As Action In New Action() {AddressOf Module2.csv_sichern, AddressOf Module3.csv_sichern}
            For Each d As String In dateien
                File.Delete(d)
                ' Each queued name answers one save dialog in turn: .csv, then .cs2, then .cs3.
                Dateiwahl.Enqueue(d)
            Next
            layer_zulaessig = 1 : layer_dimension = 2 : color_modus = 1
            For k As Integer = 1 To 4
                BufferA(k) = 10 * k : BufferB(k) = 20 * k : BufferC(k) = 30 * k
            Next
            axx_erste_zahl(1) = 7
            Try
                AufUi(sichern)
            Finally
                ' The queue and the colour mode are restored in Finally, so a failing run does not
                ' leak them into later tests.
                Dateiwahl.Clear()
                color_modus = 0 : layer_dimension = 28
            End Try
            ' Each file holds axx_erste_zahl(1) and then one buffer. For example, .cs2 is 7
            ' followed by BufferB(k) = 20 k for k = 1 to 4.
            Assert.Equal({"7,10,20,30,40", "7,20,40,60,80", "7,30,60,90,120"}, dateien.Select(Function(d) File.ReadAllText(d).Trim()))
        Next
    End Sub
End Class
