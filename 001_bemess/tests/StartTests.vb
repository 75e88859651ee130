Imports bemess

''' <summary>
''' Checks that starting the main window with a prepared pfade.dat fills the path boxes from that
''' file's lines and, with language value 1, shows English button, tab and combo box texts. The
''' file's previous contents are restored afterwards.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_liest_pfade_dat_und_Sprache_1_gibt_englische_Texte()
        Dim alt() As String = File.ReadAllLines(Path.Combine(Programmordner, "pfade.dat"))
        Schreiben("pfade.dat", "/daten/haus.dxf", "/daten/haus.fem", "/daten/haus.sta", "/daten/haub.dxf",
                  "/opt/fem", "/opt/cad", "/opt/editor", "/daten/a.fem", "/daten/a.sta", "/daten/a.dxf", " 1")
        Try
            AufUi(Sub()
                      Dim f As Form3 = Hauptfenster()
                      Assert.Equal("/daten/haus.dxf", f.TextBox8.Text)
                      Assert.Equal("/daten/haub.dxf", f.Text4.Text)
                      Assert.Equal("/opt/cad", f.TextBox1.Text)
                      Assert.Equal("/opt/editor", f.TextBox5.Text)
                      Assert.Equal("/daten/a.dxf", f.TextBox17.Text)
                      Assert.Equal("Quit", f.Button1.Text)
                      Assert.Equal("Main Program", f.TabControl1.TabPages(0).Text)
                      Assert.Equal(14, f.ComboBox8.Items.Count)
                      Assert.Equal("Shear Force QYZ", f.ComboBox8.Items(13))
                  End Sub)
        Finally
            ' The saved lines and the shared language value are put back even when an assert
            ' fails, so later tests start from language 0.
            Schreiben("pfade.dat", alt)
            language = 0
        End Try
    End Sub
End Class
