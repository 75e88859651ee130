Imports bemess

Public Class ProgrammTests
    ''' <summary>
    ''' This folder holds the cad-system and fem-system scripts, which log their argument to
    ''' stubs.log.
    ''' </summary>
    Private Shared ReadOnly Stubs As String = Path.GetFullPath(Programmordner & "../../../../stubs/")

    <Fact>
    Public Sub Testversion_zaehlt_Tage_und_zeigt_Form4_nach_Ablauf()
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  ' A fresh start has counted one day.
                  Assert.Equal(1, mku_testversion)
                  Assert.False(Global.bemess.My.MyProject.Forms.Form4.Visible)
                  Assert.True(f.Enabled)
                  f.Button26.PerformClick()
                  ' Button26 reports the counted days out of the 120.
                  Assert.Equal({"Your License is OK 1 / 120 "}, Meldungen)
              End Sub)
        ' The first use lies before the trial's days, stored through the code's own key strings.
        Try
            AufUi(Sub()
                      Dim f As Form3 = Hauptfenster()
                      ' The registry value is written through mk1 and mk2 as set at start, and
                      ' CheckTestVersion is run again so it sees the older date.
                      My.Computer.Registry.SetValue(mk1, mk2, CStr(Today.AddDays(-120)))
                      CheckTestVersion()
                      Assert.True(Global.bemess.My.MyProject.Forms.Form4.Visible)
                      Assert.False(f.Enabled)
                  End Sub)
        Finally
            ' The date is reset to today in Finally, so later starts do not open Form4 and lock
            ' the main window.
            My.Computer.Registry.SetValue(mk1, mk2, CStr(Today))
        End Try
    End Sub

    <Fact>
    Public Sub Suchen_Kurzname_und_falscher_CAD_Pfad()
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  ' An existing path comes back unchanged, and a path that does not exist comes
                  ' back as "test.fem".
                  Assert.Equal(Programmordner & "pfade.dat", f.GetShortPathname(Programmordner & "pfade.dat"))
                  Assert.Equal("test.fem", f.GetShortPathname("/nicht/da.fem"))
                  f.TextBox1.Text = "/nicht/cad"
                  ' With a CAD path that does not exist, Button3 only reports it and starts
                  ' nothing.
                  f.Button3.PerformClick()
                  Assert.Equal({"Der Pfad für das CAD-System ist fehlerhaft : /nicht/cad"}, Meldungen)
                  ' A name that no start takes: the CAD system is then started without a file.
                  f.TextBox1.Text = Stubs & "cad-system"
                  f.TextBox8.Text = DxfTests.Datei("an""fang.dxf", "0", "EOF")
                  File.Delete(Programmordner & "stubs.log")
                  f.Button3.PerformClick()
                  Assert.True(WartenAuf(Programmordner & "stubs.log"))
                  Assert.Equal("CAD-System kann mit der DXF-Datei zusammen nicht eingeladen werden!", Meldungen.Last())
                  ' Nothing follows the colon, so the CAD program got no argument.
                  Assert.Equal({"cad-system: "}, File.ReadAllLines(Programmordner & "stubs.log"))
                  f.TextBox4.Text = Stubs & "fem-system"
                  f.TextBox8.Text = "/daten/haus.dxf"
                  File.Delete(Programmordner & "stubs.log")
                  ' Button4 starts the program in TextBox4 with TextBox8's path as its argument.
                  f.Button4.PerformClick()
                  Assert.True(WartenAuf(Programmordner & "stubs.log"))
                  Assert.Equal({"fem-system: /daten/haus.dxf"}, File.ReadAllLines(Programmordner & "stubs.log"))
                  ' pfad_datei_erzeugen saves the paths, so the next fresh window reads TextBox4
                  ' back from pfade.dat.
                  f.pfad_datei_erzeugen()
              End Sub)
        Try
            AufUi(Sub() Assert.Equal(Stubs & "fem-system", Hauptfenster().TextBox4.Text))
        Finally
            ' The shipped pfade.dat is copied back over the one this test wrote.
            File.Copy(Programmordner & "../../../src/pfade.dat", Programmordner & "pfade.dat", True)
        End Try
    End Sub

    <Fact>
    Public Sub Schritt_1_2_und_3_ueber_die_Stand_ins_mit_den_generierten_Namen()
        ' The DXF has two lines, (0,0)-(2,0) and (2,0)-(2,1.5), and its name contains a space.
        Dim dxf As String = DxfTests.Datei("eine zeichnung.dxf", "0", "SECTION", "2", "ENTITIES",
                                           "0", "LINE", "8", "0", "10", "0", "20", "0", "30", "0", "11", "2", "21", "0", "31", "0",
                                           "0", "LINE", "8", "0", "10", "2", "20", "0", "30", "0", "11", "2", "21", "1.5", "31", "0",
                                           "0", "ENDSEC", "0", "EOF")
        Dim fem As String = Path.ChangeExtension(dxf, "fem")
        Dim sta As String = Path.ChangeExtension(dxf, "STA")
        ' In the result name, the last letter before the extension becomes "b": "zeichnung" turns
        ' into "zeichnunb", just as "haus" turns into "haub" below.
        Dim ergebnis As String = DxfTests.Datei("eine zeichnunb.dxf")
        File.Delete(fem) : File.Delete(sta) : File.Delete(ergebnis) : File.Delete(Programmordner & "stubs.log")
        Try
            AufUi(Sub()
                      Dim f As Form3 = Hauptfenster()
                      f.TextBox8.Text = ""
                      ' Button17 is clicked once with an empty box and then with a bare name, from
                      ' which it derives the .fem, .STA and "b" names.
                      f.Button17.PerformClick()
                      f.TextBox8.Text = "haus.dxf"
                      f.Button17.PerformClick()
                      Assert.Equal({"haus.fem", "haus.STA", "haub.dxf"}, {f.Text1.Text, f.Text2.Text, f.Text4.Text})
                      f.TextBox8.Text = dxf
                      ' A missing and an empty FEM name: the message, a jobfile of one line, no solver.
                      For Each name As String In {"/nicht/da.fem", ""}
                          f.Text1.Text = name
                          f.Button18.PerformClick()
                          ' Even without a usable FEM file, Button18 writes the one-line jobfile
                          ' "KPD".
                          Assert.Equal({"KPD"}, File.ReadAllLines(Programmordner & "jobfile"))
                      Next
                      Assert.Equal({"FEM-Datei ist nicht vorhanden!", "FEM-Datei ist nicht vorhanden!"}, Meldungen)
                      f.Button17.PerformClick()
                      Assert.Equal(fem, f.Text1.Text)
                      ' Button5 writes the FEM file and Button18 the STA file, each awaited by
                      ' WartenAuf because the started programs write them.
                      f.Button5.PerformClick()
                      Assert.True(WartenAuf(fem))
                      f.Button18.PerformClick()
                      Assert.True(WartenAuf(sta))
                      DxfTests.Ausgaben(f, f.CheckBox2)
                      f.Button8.PerformClick()
                  End Sub)
            Assert.DoesNotContain("STA-Datei ist nicht vorhanden!", Meldungen)
            Assert.Contains(sta, DxfTests.Texte(ergebnis, "Verformung"))
            ' The two lines are meshed into 3 nodes and 2 elements, and the second node of element
            ' 2 is the point at y = 1.5.
            Assert.Equal(3, neck)
            Assert.Equal(2, ElementCapacity)
            Assert.Equal(1.5!, NodeCoordinates(ElementNodes(2, 2), 2))
            For Each datei As String In {"pfade.dat", "default.txt", "dxf1", "means.tmp"}
                Assert.True(File.Exists(Programmordner & datei), datei)
            Next
            ' The jobfile starts with "KPD", followed by the FEM path and then the STA path.
            Assert.Equal({"KPD", fem, sta}, File.ReadAllLines(Programmordner & "jobfile").Take(3))
            Assert.Equal("3 0", File.ReadAllLines(sta)(0))
            ' The solver started once: not for the missing or empty FEM name.
            Assert.Equal({"meansoptxp: demo"}, File.ReadAllLines(Programmordner & "stubs.log").Where(Function(z) z.StartsWith("meansoptxp")))
        Finally
            File.Copy(Programmordner & "../../../src/pfade.dat", Programmordner & "pfade.dat", True)
            File.Delete(Programmordner & "jobfile")
            File.Delete(Programmordner & "default.txt")
        End Try
    End Sub

    <Fact>
    Public Sub Bemess_txt_wird_ohne_Datei_geschrieben_und_dann_gelesen()
        File.Delete(Programmordner & "bemess.txt")
        Try
            AufUi(Sub()
                      Dim f As Form3 = Hauptfenster()
                      f.Text1.Text = "/daten/haus.fem"
                      ' With no bemess.txt, the first call writes Text1's path. The second call
                      ' reads it back over the new Text1.
                      f.bemess_einladen()
                      f.Text1.Text = "/daten/anders.fem"
                      f.bemess_einladen()
                      Assert.Equal("/daten/haus.fem", f.Text1.Text)
                  End Sub)
        Finally
            File.Delete(Programmordner & "bemess.txt")
        End Try
    End Sub
End Class
