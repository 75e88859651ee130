Imports bemess

Public Class DxfTests
    ' Two quads side by side, supports in x at node 1 and in y at node 4, a node load at node 6.
    Public Shared ReadOnly Modell() As String = {
        "6 2 1 2 2 1",
        "0 0 0", "1 0 0", "2 0 0", "0 1 0", "1 1 0", "2 1 0",
        "2 4 30",
        "1 1 2 5 4", "1 2 3 6 5",
        "1 3", "3 6",
        "1 1", "4 2",
        "1 1", "6 2 -10"}

    ''' <summary>
    ''' The path lies in the temp folder with the prefix "bemess-". The file is written only when
    ''' lines are passed, so Datei("x.dxf") just names an output and leaves any older file in place.
    ''' </summary>
    Public Shared Function Datei(ByVal name As String, ByVal ParamArray zeilen() As String) As String
        Dim pfad As String = Path.Combine(Path.GetTempPath(), "bemess-" & name)
        If zeilen.Length > 0 Then File.WriteAllLines(pfad, zeilen)
        Return pfad
    End Function

    ''' <summary>
    ''' Turns each LINE into "x1,y1-x2,y2" through Val, so "1.0" and "1" both print as "1". For
    ''' example, the first quad's bottom edge becomes "0,0-1,0".
    ''' </summary>
    Private Shared Function Strecken(ByVal linien As List(Of Dictionary(Of String, String))) As List(Of String)
        Return linien.Select(Function(l) Val(l("10")) & "," & Val(l("20")) & "-" & Val(l("11")) & "," & Val(l("21"))).ToList()
    End Function

    ''' <summary>
    ''' Returns the group-code-1 text of every TEXT entity on the layer, in file order.
    ''' </summary>
    Public Shared Function Texte(ByVal dxf As String, ByVal layer As String) As List(Of String)
        Return Auf(DxfEntities(dxf), "TEXT", layer).Select(Function(t) t("1")).ToList()
    End Function

    ''' <summary>
    ''' Checks exactly the boxes passed in and unchecks the rest of the thirteen. It then sets ilast
    ''' back to 1, so a test that needs another load case must set ilast afterwards.
    ''' </summary>
    Public Shared Sub Ausgaben(ByVal f As Form3, ByVal ParamArray an() As CheckBox)
        For Each c As CheckBox In {f.CheckBox1, f.CheckBox2, f.CheckBox3, f.CheckBox4, f.CheckBox5, f.CheckBox6, f.CheckBox7, f.CheckBox8, f.CheckBox11, f.CheckBox12, f.CheckBox13, f.CheckBox14, f.CheckBox15}
            c.Checked = an.Contains(c)
        Next
        ilast = 1
    End Sub

    <Fact>
    Public Sub Button23_schreibt_Netz_Auflager_und_Lasten_und_startet_CAD()
        Dim dxf As String = Datei("netz.dxf")
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.Text1.Text = Datei("netz.fem", Modell)
                  f.Text4.Text = dxf
                  ' The CAD path points at the cad-system script, which writes "cad-system: " and
                  ' its argument to stubs.log in the program folder.
                  f.TextBox1.Text = Path.GetFullPath(Programmordner & "../../../../stubs/cad-system")
                  Ausgaben(f, f.CheckBox1, f.CheckBox14, f.CheckBox15)
                  ' The old log is deleted first, so WartenAuf can only succeed once the started
                  ' program has written the new one.
                  File.Delete(Programmordner & "stubs.log")
                  f.Button23.PerformClick()
                  Assert.True(WartenAuf(Programmordner & "stubs.log"))
              End Sub)
        Dim e = DxfEntities(dxf)
        Dim netz = Strecken(Auf(e, "LINE", "FEM Modell"))
        ' Eight lines means four edges for each of the two quads; the shared edge between nodes 2
        ' and 5 is drawn once by each element.
        Assert.Equal(8, netz.Count)
        ' Edges follow each element's node order: "0,0-1,0" is nodes 1→2, "2,0-2,1" is 3→6 and
        ' "1,1-0,1" is 5→4.
        Assert.Contains("0,0-1,0", netz)
        Assert.Contains("2,0-2,1", netz)
        Assert.Contains("1,1-0,1", netz)
        Assert.Equal(8, Auf(e, "LINE", "Randbedingungen").Count)
        ' The layer name has two spaces after "Lastfall", as the program writes it. The load of
        ' -10 at node 6 is labelled with two decimals and the unit N.
        Assert.Equal(4, Auf(e, "LINE", "Lastfall  1 Knotenbelastung").Count)
        Assert.Contains("-10.00N", Texte(dxf, "Lastfall  1 Knotenbelastung"))
        ' The log line proves the CAD program was started with the DXF path as its argument.
        Assert.Contains("cad-system: " & dxf, File.ReadAllText(Programmordner & "stubs.log"))
    End Sub

    <Fact>
    Public Sub Ein_zweites_Modell_zeichnet_keine_Lastfaelle_des_ersten()
        Dim dxf As String = Datei("lastfaelle.dxf")
        ' "zwei" raises the header's last number to 2 and appends a second load block. "keine"
        ' sets that number to 0 and drops the last two lines, the node-load block "1 1", "6 2
        ' -10".
        Dim zwei() As String = {"6 2 1 2 2 2"}.Concat(Modell.Skip(1)).Concat({"3 1", "1 0 -5"}).ToArray()
        Dim keine() As String = {"6 2 1 2 2 0"}.Concat(Modell.Skip(1).Take(Modell.Length - 3)).ToArray()
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.Text4.Text = dxf
                  f.TextBox1.Text = Path.GetFullPath(Programmordner & "../../../../stubs/cad-system")
                  Ausgaben(f, f.CheckBox15)
                  ' Set after Ausgaben, because Ausgaben resets ilast to 1; this makes Button23
                  ' draw load case 2.
                  ilast = 2
                  f.Text1.Text = Datei("zwei.fem", zwei)
                  f.Button23.PerformClick()
                  Assert.Equal(2, Auf(DxfEntities(dxf), "LINE", "Lastfall  2 Flächenbelastung").Count)
                  ' The same DXF path is rewritten from a model without load blocks. This checks
                  ' that no layer of the first model's load cases survives.
                  f.Text1.Text = Datei("keine.fem", keine)
                  f.Button23.PerformClick()
              End Sub)
        Assert.Empty(DxfEntities(dxf).Where(Function(e) e.ContainsKey("8") AndAlso e("8").StartsWith("Lastfall")))
    End Sub

    <Fact>
    Public Sub Ein_Modell_mit_mehr_als_200_Knoten_wird_ganz_geladen()
        ' The model has 303 nodes at x = 0 to 302 and 300 elements, each "1 i i+1" chaining
        ' neighbours, well past 200 of either.
        Dim zeilen As New List(Of String) From {"303 300 1 0 0 0"}
        For i As Integer = 0 To 302
            zeilen.Add(i & " 0 0")
        Next
        zeilen.Add("2 2 10")
        For i As Integer = 1 To 300
            zeilen.Add("1 " & i & " " & (i + 1))
        Next
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.TextBox15.Text = Datei("gross.fem", zeilen.ToArray())
                  ' The file sits in TextBox15, the box used when wert_1 is 1. wert_1 is put back
                  ' to 0 so the tests after it use the Form3 boxes of the default path.
                  wert_1 = 1
                  einladen()
                  wert_1 = 0
              End Sub)
        Assert.Equal(303, neck)
        Assert.Equal(300, ElementCapacity)
        ' Node 303 comes from the line "302 0 0", so its x is 302. Element 300 is "1 300 301", so
        ' its second node is 301.
        Assert.Equal(302.0!, NodeCoordinates(303, 1))
        Assert.Equal(301, ElementNodes(300, 2))
    End Sub

    <Fact>
    Public Sub Fehlende_FEM_oder_STA_Datei_gibt_eine_Meldung()
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.Text1.Text = "/nicht/da.fem"
                  f.Text2.Text = "/nicht/da.sta"
                  f.Text4.Text = Datei("leer.dxf")
                  Ausgaben(f, f.CheckBox1)
                  ' A single Button8 click must yield both messages, so a missing FEM file does
                  ' not skip the STA check.
                  f.Button8.PerformClick()
              End Sub)
        Assert.Contains("FEM-Datei ist nicht vorhanden!", Meldungen)
        Assert.Contains("STA-Datei ist nicht vorhanden!", Meldungen)
    End Sub

    ' Node i: uy = -0.1 i, v.Mises = 10 i; reactions 5 (x at node 1) and 7 (y at node 4).
    Public Shared Function Ergebnisse() As String()
        ' sta_datei_einladen takes the node count, 6, from the first number of this header.
        Dim zeilen As New List(Of String) From {"6 1"}
        For i As Integer = 1 To 6
            ' The layout is ux uy uz, then v.Mises as 10 i, then components 2 to 14 as 1 to 13.
            ' InvariantCulture keeps the decimal point that Val needs, so uy reads as -0.1 i.
            zeilen.Add("0 " & (-0.1 * i).ToString(Globalization.CultureInfo.InvariantCulture) & " 0 " & (10 * i) & " 1 2 3 4 5 6 7 8 9 10 11 12 13")
        Next
        ' There is one line for each support, and sta_datei_einladen keeps only its first value,
        ' in SupportValues(i, 3).
        zeilen.Add("5")
        zeilen.Add("7")
        Return zeilen.ToArray()
    End Function

    <Fact>
    Public Sub Button8_zeichnet_Spannungen_Verformungen_und_Auflagerkraefte()
        Dim dxf As String = Datei("ergebnis.dxf")
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.Text1.Text = Datei("ergebnis.fem", Modell)
                  f.Text2.Text = Datei("ergebnis.sta", Ergebnisse())
                  f.Text4.Text = dxf
                  f.TextBox3.Text = "1"
                  ' Both combo boxes are matched by text against their item lists. SIGYZ is at
                  ' index 5, so komponente is 6 and each node reads z(8), which is 5.
                  f.ComboBox8.Text = "SIGYZ"
                  f.ComboBox11.Text = "in Y-Richtung"
                  Ausgaben(f, f.CheckBox1, f.CheckBox2, f.CheckBox3, f.CheckBox4, f.CheckBox5, f.CheckBox7, f.CheckBox8)
                  f.Button8.PerformClick()
              End Sub)
        Dim e = DxfEntities(dxf)
        ' SIGYZ is the sixth component: 5 at every node.
        Assert.Equal(6, Texte(dxf, "Knotenspannung mit Knotenwerten").Where(Function(t) t = "5.00").Count())
        Assert.Contains("SIGYZ", Texte(dxf, "Knotenspannung"))
        Assert.Contains("Lastfall 1", Texte(dxf, "Knotenspannung"))
        Assert.NotEmpty(Auf(e, "LINE", "Knotenspannung"))
        ' -0.60 is uy of node 6, that is -0.1 × 6, shown with two decimals.
        Assert.Contains("-0.60", Texte(dxf, "Verformung mit Knotenwerten"))
        Assert.NotEmpty(Auf(e, "LINE", "Verformung"))
        ' With the stress contour on as well, the legend and the axes still stand beside the model.
        Assert.True(Auf(e, "LINE", "Verformung").All(Function(l) Math.Abs(Val(l("10"))) < 100 And Math.Abs(Val(l("20"))) < 100))
        ' Only the Y direction was chosen, so only support 2's reaction of 7 is labelled; support
        ' 1's reaction of 5 in X is not drawn.
        Assert.Equal({"7.00N"}, Texte(dxf, "Auflagerkraefte in Y-Richtung"))
        Assert.Empty(Texte(dxf, "Auflagerkraefte in X-Richtung"))
    End Sub

    <Fact>
    Public Sub Konturplot_mit_Legende_und_Min_Max_der_v_Mises_Spannung()
        Dim dxf As String = Datei("kontur.dxf")
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.Text1.Text = Datei("kontur.fem", Modell)
                  f.Text2.Text = Datei("kontur.sta", Ergebnisse())
                  f.Text4.Text = dxf
                  f.ComboBox8.Text = "v.Mises-Vergleichsspannung"
                  Ausgaben(f, f.CheckBox1, f.CheckBox4, f.CheckBox8)
                  f.Button8.PerformClick()
              End Sub)
        Dim beschriftung = Texte(dxf, "Knotenspannung")
        ' v.Mises is 10 i, so nodes 1 to 6 give the range 10 to 60.
        Assert.Contains("Max-Wert =  60.00", beschriftung)
        Assert.Contains("Min-Wert =  10.00", beschriftung)
        Assert.Contains("v.Mises-Vergleichsspannung", beschriftung)
        ' More than one colour number (group 62) among the contour lines shows that the bands
        ' follow the values.
        Assert.True(Auf(DxfEntities(dxf), "LINE", "Knotenspannung").Select(Function(l) l("62")).Distinct().Count() > 1)
    End Sub

    <Fact>
    Public Sub Button13_schreibt_TextBox17_und_meldet_gleiche_Namen()
        Dim dxf As String = Datei("means.dxf")
        File.Delete(dxf)
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.TextBox15.Text = Datei("means.fem", Modell)
                  f.TextBox16.Text = Datei("means.sta", Ergebnisse())
                  ' A DXF name equal to the FEM name must be refused with only this message.
                  f.TextBox17.Text = f.TextBox15.Text
                  f.TabControl1.SelectTab(3)
                  f.Button13.PerformClick()
                  Assert.Equal({"FEM-Datei und DXF-Datei haben den gleichen Namen, bitte die DXF-Datei umbenennen!"}, Meldungen)
                  f.TextBox17.Text = dxf
                  Ausgaben(f, f.CheckBox1, f.CheckBox3)
                  f.Button13.PerformClick()
              End Sub)
        Assert.Equal(8, Auf(DxfEntities(dxf), "LINE", "FEM Modell").Count)
        ' 60.00 is v.Mises at node 6, read from the results file in TextBox16.
        Assert.Contains("60.00", Texte(dxf, "Knotenspannung mit Knotenwerten"))
    End Sub

    <Fact>
    Public Sub Jobfile_mit_MMO_fuellt_TextBox15_bis_17_und_ein_anderes_wird_geloescht()
        ' With "MMO" on the first line, the next fresh window takes the path and swaps the
        ' extension to .STA and .DXF for the other two boxes; the jobfile is then gone.
        Schreiben("jobfile", "MMO", "/daten/platte.fem")
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  Assert.Equal("/daten/platte.fem", f.TextBox15.Text)
                  Assert.Equal("/daten/platte.STA", f.TextBox16.Text)
                  Assert.Equal("/daten/platte.DXF", f.TextBox17.Text)
              End Sub)
        Assert.False(File.Exists(Programmordner & "jobfile"))
        ' Any other first line leaves TextBox15 alone, but the jobfile is still deleted.
        Schreiben("jobfile", "KPD", "/daten/anders.fem")
        AufUi(Sub() Assert.NotEqual("/daten/anders.fem", Hauptfenster().TextBox15.Text))
        Assert.False(File.Exists(Programmordner & "jobfile"))
    End Sub

    <Fact>
    Public Sub Screenxy_ersetzt_Knoten_Legende_und_Werte_und_wird_geloescht()
        Dim dxf As String = Datei("screen.dxf")
        ' After the header come two passes of six screen points (100 i, 50), each ended by an
        ' empty line, then three legend texts and six node values, 1 to 6.
        Dim zeilen As New List(Of String) From {"screenxy"}
        For durchgang As Integer = 1 To 2
            For i As Integer = 1 To 6
                zeilen.Add(CStr(100 * i))
                zeilen.Add("50")
            Next
            zeilen.Add("")
        Next
        zeilen.AddRange({"oben", "mitte", "unten"})
        For i As Integer = 1 To 6
            zeilen.Add(CStr(i))
        Next
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.Text1.Text = Datei("screen.fem", Modell)
                  f.Text4.Text = dxf
                  Ausgaben(f, f.CheckBox4, f.CheckBox8)
                  Schreiben("screenxy", zeilen.ToArray())
                  f.Button8.PerformClick()
              End Sub)
        Assert.False(File.Exists(Programmordner & "screenxy"))
        Dim beschriftung = Texte(dxf, "Knotenspannung")
        Assert.Contains("oben", beschriftung)
        Assert.Contains("unten", beschriftung)
        ' The six values read from screenxy give the maximum 6.00.
        Assert.Contains("Max-Wert =  6.00", beschriftung)
        Dim max = Auf(DxfEntities(dxf), "TEXT", "Knotenspannung").First(Function(t) t("1") = "Max-Wert =  6.00")
        ' The label is placed from the screen x of the maximum's node (600 for node 6), not from
        ' the model's x values of at most 2.
        Assert.True(Val(max("10")) > 600)
    End Sub
End Class
