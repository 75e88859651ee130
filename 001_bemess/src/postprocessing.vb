' Turns finite-element results held in shared module arrays into DXF drawing output: contour plots
' of the per-node value in NodeValues column 4, a deformation plot, node, element and group
' numbering, and a colour legend. Each plotting routine first calls legende. It finds the extremes
' of NodeValues(…,4), fixes seven colour bands from Form3 label texts, and stores the band limits
' plus the maximum and minimum node numbers in legende_werte. The routines then loop band by band
' over every element and write lines and text through dxf_linie_speichern and dxf_text_speichern,
' passing datei_sichern through unchanged. bildschirmkoordinaten_screenxy_einlesen can first
' replace node positions, legend captions and node values from a file named screenxy, and the flag
' it sets decides whether dxf_speichern_knotenspannung draws its axis cross. zoomfaktor,
' wert_color, anzahl_farben and the legend arrays are shared state that one routine writes and
' later calls read, so legende must run before any band test.
Imports System.IO
Module postprocessing
    ''' <summary>
    ''' Labels nodes 1 to neck with their values, in whatever order NodeCoordinates holds them;
    ''' datei_sichern is handed to dxf_text_speichern as it is, and each text goes out with 11 as
    ''' its layer argument.
    ''' </summary>
    Sub dxf_knoten_numerierung(ByVal datei_sichern)
        ' Writes each node's value from NodeValues(…, 4) as text beside the node position taken
        ' from NodeCoordinates columns 1 and 2.
        Dim xan, yan, xkp, ykp, hoehe As Single
        Dim gh1 As Integer
        Dim knotentext As String
        ' hoehe only sets the text offset: 0.1 * 3 gives xan = 0.3 beside the node, and yan = 0
        ' leaves the text on the node's height.
        hoehe = 3
        'Knoten numerieren
        xan = 0.1 * hoehe  'Text rechts unterhalb des Koten ausgeben
        yan = 0
        'Text ausgeben
        For gh1 = 1 To neck
            ' The format puts a leading space before a two-decimal value, so 7.5 is written as "
            ' 7.50".
            knotentext = String.Format(" {0:0.00}", NodeValues(gh1, 4))
            xkp = NodeCoordinates(gh1, 1)
            ykp = NodeCoordinates(gh1, 2)
            ' xkp and ykp are the anchor point and xan and yan are handed over as the offset from
            ' it, so every label sits the same 0.3 units to the side of its node.
            Call dxf_text_speichern(xkp, ykp, xan, yan, knotentext, 11, datei_sichern)
        Next gh1

    End Sub
    'wenn ija=1 dann screenxy(10.15x12) zur kontrolle einlesen
    'wenn ija=2 dann screenxy(10,9) einlesen zum neuen plotten ohne cad; werte löschen
    'wenn ija=3 dann screenxy(10x 15,11) einlesen zur weiteren grafischen bearbeitung;  werte nicht löschen
    Sub bildschirmkoordinaten_screenxy_einlesen(ByVal ija)
        Dim i As Integer
        Dim daten As String
        'Quellpfad ändern
        sAppPath1 = AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        ' sapppath1_haupt gets the same folder path that sAppPath1 now holds.
        sapppath1_haupt = sAppPath1
        ' Nachsehen, ob eine Datei vorhanden ist
        If Dir("screenxy") <> "" Then
            bildschirmkoordinaten = 1
        Else
            bildschirmkoordinaten = 0
            Exit Sub
        End If

        Dim binInfo As System.IO.FileInfo = New System.IO.FileInfo("sreenxy")
        ' The reader is opened on the relative name, so it depends on the ChDir above having run
        ' first.
        Dim sr As StreamReader = New StreamReader("screenxy")
        ' From here on, a runtime error inside this routine jumps to L0, which closes the reader.
        ' Values stored before the error stay in NodeCoordinates, NodeValues and legende_text.
        On Error GoTo L0
        ' The first line is read and discarded as a header.
        daten = sr.ReadLine()
        'screenxy (10 bytes pro Zeile
        For i = 1 To neck
            'bytes 1 bis 10
            daten = sr.ReadLine()
            ' Val reads the leading number of the line and ignores what follows, with a period as
            ' decimal separator: "12.5 mm" gives 12.5 and a line that doesn't start with a number
            ' gives 0.
            NodeCoordinates(i, 1) = Val(daten)
            ' Kommazahl
            daten = sr.ReadLine()
            ' The y value is stored with its sign flipped, so a file line of 40 puts the node at y
            ' = -40.
            NodeCoordinates(i, 2) = -Val(daten)
            ' Kommazahl
        Next
        'x2013 gehen weitere Daten an den Elementbegrenzungslienien entlang
        If ija = 1 Then GoTo L0
        'screenxy(10 *x,15,11)
        'bytes 11 bis 20 30,11
        daten = sr.ReadLine()
        ' The second position block has the same x/y layout and overwrites the positions the first
        ' block stored, so after this loop the second block decides where each node is drawn.
        For i = 1 To neck
            'bytes 1 bis 10
            daten = sr.ReadLine()
            NodeCoordinates(i, 1) = Val(daten)
            ' Kommazahl
            daten = sr.ReadLine()
            NodeCoordinates(i, 2) = -Val(daten)
            ' Kommazahl
        Next
        'legendenposition einlesen
        daten = sr.ReadLine()
        ' Legende(?) lesen
        daten = sr.ReadLine()
        ' The three caption lines go into legende_text in reverse order. The contour routines
        ' print slot 1 lowest and slot 3 highest, so the first caption line in the file ends up on
        ' top.
        legende_text(3, 1) = daten
        daten = sr.ReadLine()
        legende_text(2, 1) = daten
        daten = sr.ReadLine()
        legende_text(1, 1) = daten

        ' One value line per node follows, in node order 1 to neck.
        For i = 1 To neck
            daten = sr.ReadLine()
            ' The per-node values overwrite NodeValues(i, 4), the column that every contour routine
            ' and legende read.
            NodeValues(i, 4) = Val(daten)
            ' Kommazahl
        Next

' L0 is reached in three ways: through normal flow, through the ija = 1 jump, and through any
' runtime error after On Error. In each case the reader is closed before the file can be deleted.
L0:     sr.Close()

        ' Only ija = 2 deletes the file. With 1 or 3 it stays, so a later call finds it again and
        ' sets bildschirmkoordinaten to 1 once more.
        If ija = 2 Then
            Kill("screenxy")
            ' löscht durch Verweis eine Datei
        End If

    End Sub

    'Eckenspannungen für 3D-Modelle malen (Mittelwert 1111=2222;1112=2223;1122=3334;1123=1344 inz @ aus *.is )
    Sub dxf_speichern_knotenspannung23(ByVal datei_sichern)
        ' Colours each element as a whole. Its band comes from the mean of its four corner values,
        ' and an element that falls in the current band is written as eight lines: the outline,
        ' both diagonals, and the two lines that join the midpoints of opposite edges. After that
        ' come the legend and leader lines to the maximum and minimum nodes.
        Dim x1, y1, x2, y2, x3, y3, x4, y4 As Single
        Dim ii1, ii2, ii3, ii4 As Integer
        Dim sigmam4 As Single
        Dim xbspmax, xbspmin, ybspmax, ybspmin As Single
        Dim xmaxelm, xminelm, ymaxelm, yminelm As Single
        ' These extremes start inverted: xbspmax and ybspmax start high and xbspmin and ybspmin
        ' start low. The node loop below therefore leaves the "min" names holding the largest
        ' coordinate and the "max" names the smallest.
        xbspmax = 10000000
        xbspmin = -10000000
        ybspmax = 10000000
        ybspmin = -10000000
        ' Each element tracker starts at the opposite extreme, so the first corner it sees
        ' replaces it.
        xmaxelm = xbspmin : xminelm = xbspmax : ymaxelm = ybspmin : yminelm = ybspmax
        Dim xm, ym As Single
        Dim gi, gj, gh As Integer
        Dim xan, yan, xen, yen, xb, yb, xc, yc, xbem, ybem As Single
        Dim legende_zahl As String
        ' legende has to run first. It sets anzahl_farben to 7, fills farbe_legende and the band
        ' limits in legende_werte, and stores the maximum and minimum node numbers in
        ' legende_werte slots 9 and 10.
        Call legende()
        ' The outer loop runs over the bands and the inner one over every element, so the mesh is
        ' scanned seven times. The bands are half-open [lower, upper), so an element is drawn in
        ' at most one pass.
        For gi = 1 To anzahl_farben
            For gj = 1 To ElementCapacity
                ' GroupNumber is a shared variable and is overwritten here for every element.
                GroupNumber = ElementGroups(gj)
                'quad(gr8)
                ii1 = ElementNodes(gj, 1)
                ii2 = ElementNodes(gj, 2)
                ii3 = ElementNodes(gj, 3)
                ii4 = ElementNodes(gj, 4)
                'schub(gr 8)
                If GroupTypes(GroupNumber, 2) > 4 And GroupTypes(GroupNumber, 3) < 70 Then
                    ii1 = ElementNodes(gj, 1)
                    ii2 = ElementNodes(gj, 3)
                    ii3 = ElementNodes(gj, 5)
                    ii4 = ElementNodes(gj, 7)
                End If
                ' The positions come from NodeCoordinates, so any positions loaded from screenxy
                ' are the ones drawn.
                x1 = NodeCoordinates(ii1, 1) : y1 = NodeCoordinates(ii1, 2)
                x2 = NodeCoordinates(ii2, 1) : y2 = NodeCoordinates(ii2, 2)
                x3 = NodeCoordinates(ii3, 1) : y3 = NodeCoordinates(ii3, 2)
                x4 = NodeCoordinates(ii4, 1) : y4 = NodeCoordinates(ii4, 2)
                xm = (x1 + x2 + x3 + x4) / 4
                ym = (y1 + y2 + y3 + y4) / 4
                ' The first corner's x goes to the y...elm names and its y to the x...elm names; the
                ' extents and the zoom below read them so.
                If ymaxelm < x1 Then ymaxelm = x1
                If yminelm > x1 Then yminelm = x1
                If xminelm > y1 Then xminelm = y1
                If xmaxelm < y1 Then xmaxelm = y1
                ' Mean of the four corner values: corners of 2, 4, 6 and 8 give sigmam4 = 5.
                sigmam4 = (NodeValues(ii1, 4) + NodeValues(ii2, 4) + NodeValues(ii3, 4) + NodeValues(ii4, 4)) / 4
                ' Example: if legende found a minimum of 0 and a maximum of 70, the step is 10 and
                ' band 1 runs from about 0 to 10, so a mean of 5 is drawn in colour
                ' farbe_legende(1).
                If (sigmam4 >= legende_werte(gi)) And (sigmam4 < (legende_werte(gi + 1))) Then
                    ' wert_color is set to the band colour before the element's eight lines are
                    ' written; each line call passes 15 and 1 as its further arguments.
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x1, y1, x2, y2, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x2, y2, x3, y3, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x3, y3, x4, y4, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, x1, y1, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x3, y3, x1, y1, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, x2, y2, 15, 1, datei_sichern)
                    Call dxf_linie_speichern((x1 + x2) / 2, (y1 + y2) / 2, (x4 + x3) / 2, (y4 + y3) / 2, 15, 1, datei_sichern)
                    Call dxf_linie_speichern((x1 + x4) / 2, (y1 + y4) / 2, (x2 + x3) / 2, (y2 + y3) / 2, 15, 1, datei_sichern)
                End If
            Next gj
        Next gi
        ' xbspmin and xbspmax are reseeded from the element trackers. The node loop then pushes
        ' xbspmin up to the largest undeformed x and xbspmax down to the smallest, and does the
        ' same with the y pair from its inverted start values.
        xbspmin = ymaxelm : xbspmax = yminelm
        For gh = 1 To neck
            If xbspmin < UndeformedCoordinates(gh, 1) Then xbspmin = UndeformedCoordinates(gh, 1)
            If xbspmax > UndeformedCoordinates(gh, 1) Then xbspmax = UndeformedCoordinates(gh, 1)
            If ybspmin < UndeformedCoordinates(gh, 2) Then ybspmin = UndeformedCoordinates(gh, 2)
            If ybspmax > UndeformedCoordinates(gh, 2) Then ybspmax = UndeformedCoordinates(gh, 2)
        Next gh
        ' zoomfaktor is one hundredth of the width or the height, whichever the tracker comparison
        ' picks, divided by 5.5. A width of 400 gives 4 and then about 0.727. Every legend size
        ' below is a multiple of it.
        If ymaxelm > xmaxelm Then zoomfaktor = Math.Abs((xbspmin - xbspmax) / 100) Else zoomfaktor = Math.Abs((ybspmin - ybspmax) / 100)
        zoomfaktor = zoomfaktor / 5.5
        ' The legend anchor sits at y = ybspmin (the largest y) and x = xbspmax - 100 *
        ' zoomfaktor, which is left of the smallest x, after both 50-unit shifts.
        ybem = ybspmin : xbem = xbspmax - 50 * zoomfaktor
        xbem = xbem - 50 * zoomfaktor
        'Legende ausgeben
        xan = xbem : yan = ybem - 160 * zoomfaktor
        xbem = xan : ybem = yan
        ' Each band gets a box 5 units wide and 30 units tall (in zoom units). The box for band gi
        ' starts (gi - 1) * 30 above the anchor, so seven bands cover 210 units.
        For gi = 1 To anzahl_farben
            xan = xbem : xen = xan
            yan = ybem + (gi - 1) * 30 * zoomfaktor : yen = yan + 30 * zoomfaktor
            xb = xan + 5 * zoomfaktor : yb = yen
            xc = xb : yc = yan
            'Ekoordinaten  ausgeben
            wert_color = farbe_legende(gi)
            ' The four calls draw the left edge, the top, the right edge and the bottom, in that
            ' order.
            Call dxf_linie_speichern(xan, yan, xen, yen, 15, 1, datei_sichern) 'gr4 links
            Call dxf_linie_speichern(xen, yen, xb, yb, 15, 1, datei_sichern)
            dxf_linie_speichern(xb, yb, xc, yc, 15, 1, datei_sichern)
            dxf_linie_speichern(xc, yc, xan, yan, 15, 1, datei_sichern) 'gr4 rechts
            'Text ausgeben:
            legende_zahl = String.Format(" {0:0.00}", legende_werte(gi))
            ' The lower limit is printed at the bottom right of the box and the upper limit at the
            ' top right, so neighbouring boxes print the shared limit twice at the same spot.
            Call dxf_text_speichern(xan + 5 * zoomfaktor, yan, 5, 0, legende_zahl, 15, datei_sichern)
            legende_zahl = String.Format(" {0:0.00}", legende_werte(gi + 1))
            Call dxf_text_speichern(xen + 5 * zoomfaktor, yen, 5, 0, legende_zahl, 15, datei_sichern)
        Next gi
        ' After the loop, yen is the top of the last box. The three captions go 15, 25 and 35 zoom
        ' units above it in colour 8, with slot 3 on top.
        yan = yen + 5 * zoomfaktor : legende_zahl = legende_text(1, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 10 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        legende_zahl = legende_text(2, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 20 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        legende_zahl = legende_text(3, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 30 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)

        ' The maximum node number comes back from legende_werte slot anzahl_farben + 2, is
        ' converted to the whole number gh, and gives the point where a 25-by-25 leader line
        ' starts; its value label is written at the leader's end.
        gh = legende_werte(anzahl_farben + 2) : xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2) : legende_zahl = "Max-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
        wert_color = farbe_legende(anzahl_farben)
        Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 15, 1, datei_sichern)
        Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        ' The minimum node is marked the same way, in the colour of the lowest band.
        gh = legende_werte(anzahl_farben + 3) : xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2) : legende_zahl = "Min-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
        wert_color = farbe_legende(1)
        Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 15, 1, datei_sichern)
        Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
    End Sub
    'Eckenspannungen für Scheiben G13 (8.4.2011)
    Sub dxf_speichern_knotenspannung3(ByVal datei_sichern)
        ' Splits each quadrilateral into four triangles that meet at the corner average point (xm,
        ' ym). Each triangle is coloured on its own, from the mean of its two outer corners and
        ' the element's four-corner mean, so a single element can show up to four bands.
        Dim x1, y1, x2, y2, x3, y3, x4, y4 As Single
        Dim ii1, ii2, ii3, ii4 As Integer
        Dim sigmam4 As Single
        Dim xbspmax, xbspmin, ybspmax, ybspmin As Single
        Dim xmaxelm, xminelm, ymaxelm, yminelm As Single
        xbspmax = 10000000
        xbspmin = -10000000
        ybspmax = 10000000
        ybspmin = -10000000
        xmaxelm = xbspmin : xminelm = xbspmax : ymaxelm = ybspmin : yminelm = ybspmax
        Dim sigmam, xm, ym As Single
        Dim gi, gj, gh As Integer
        Dim xan, yan, xen, yen, xb, yb, xc, yc, xbem, ybem As Single
        Dim legende_zahl As String
        Call legende()
        For gi = 1 To anzahl_farben
            For gj = 1 To ElementCapacity
                GroupNumber = ElementGroups(gj)
                'quad(gr8)
                ii1 = ElementNodes(gj, 1)
                ii2 = ElementNodes(gj, 2)
                ii3 = ElementNodes(gj, 3)
                ii4 = ElementNodes(gj, 4)
                'schub(gr 8)
                If GroupTypes(GroupNumber, 2) > 4 And GroupTypes(GroupNumber, 3) < 70 Then
                    ii1 = ElementNodes(gj, 1)
                    ii2 = ElementNodes(gj, 3)
                    ii3 = ElementNodes(gj, 5)
                    ii4 = ElementNodes(gj, 7)
                End If
                x1 = NodeCoordinates(ii1, 1) : y1 = NodeCoordinates(ii1, 2)
                x2 = NodeCoordinates(ii2, 1) : y2 = NodeCoordinates(ii2, 2)
                x3 = NodeCoordinates(ii3, 1) : y3 = NodeCoordinates(ii3, 2)
                x4 = NodeCoordinates(ii4, 1) : y4 = NodeCoordinates(ii4, 2)
                xm = (x1 + x2 + x3 + x4) / 4
                ym = (y1 + y2 + y3 + y4) / 4
                ' The first corner's x goes to the y...elm names and its y to the x...elm names; the
                ' extents and the zoom below read them so.
                If ymaxelm < x1 Then ymaxelm = x1
                If yminelm > x1 Then yminelm = x1
                If xminelm > y1 Then xminelm = y1
                If xmaxelm < y1 Then xmaxelm = y1
                ' The four-corner mean acts as the value at the centre point and is shared by all
                ' four triangles of the element.
                sigmam4 = (NodeValues(ii1, 4) + NodeValues(ii2, 4) + NodeValues(ii3, 4) + NodeValues(ii4, 4)) / 4
                ' Triangle on edge 1-2: corners of 2, 4, 6 and 8 give sigmam4 = 5 and a triangle
                ' value of (2 + 4 + 5) / 3 ≈ 3.67.
                sigmam = (NodeValues(ii1, 4) + NodeValues(ii2, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    ' A triangle in the band is written as its outer edge plus two spokes to the
                    ' centre, so adjacent triangles write a shared spoke once each.
                    Call dxf_linie_speichern(x1, y1, x2, y2, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x2, y2, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(xm, ym, x1, y1, 15, 1, datei_sichern)
                End If
                ' Triangle on edge 2-3; with the example corners (4 + 6 + 5) / 3 = 5.
                sigmam = (NodeValues(ii2, 4) + NodeValues(ii3, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x2, y2, x3, y3, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x3, y3, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(xm, ym, x2, y2, 15, 1, datei_sichern)
                End If
                ' Triangle on edge 3-4; with the example corners (6 + 8 + 5) / 3 ≈ 6.33.
                sigmam = (NodeValues(ii3, 4) + NodeValues(ii4, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x3, y3, x4, y4, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(xm, ym, x3, y3, 15, 1, datei_sichern)
                End If
                ' Triangle on edge 4-1; with the example corners (2 + 8 + 5) / 3 = 5.
                sigmam = (NodeValues(ii1, 4) + NodeValues(ii4, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x1, y1, x4, y4, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(xm, ym, x1, y1, 15, 1, datei_sichern)
                End If
            Next gj
        Next gi
        ' The extents and zoom are found as in dxf_speichern_knotenspannung23, from the element
        ' trackers and the undeformed node positions.
        xbspmin = ymaxelm : xbspmax = yminelm
        For gh = 1 To neck
            If xbspmin < UndeformedCoordinates(gh, 1) Then xbspmin = UndeformedCoordinates(gh, 1)
            If xbspmax > UndeformedCoordinates(gh, 1) Then xbspmax = UndeformedCoordinates(gh, 1)
            If ybspmin < UndeformedCoordinates(gh, 2) Then ybspmin = UndeformedCoordinates(gh, 2)
            If ybspmax > UndeformedCoordinates(gh, 2) Then ybspmax = UndeformedCoordinates(gh, 2)
        Next gh
        If ymaxelm > xmaxelm Then zoomfaktor = Math.Abs((xbspmin - xbspmax) / 100) Else zoomfaktor = Math.Abs((ybspmin - ybspmax) / 100)
        zoomfaktor = zoomfaktor / 5.5
        ybem = ybspmin : xbem = xbspmax - 50 * zoomfaktor
        ' The net effect matches the other routine: xbem ends at xbspmax - 100 * zoomfaktor and
        ' ybem stays at ybspmin.
        xan = xbem - 50 * zoomfaktor : yan = ybem : xbem = xan : ybem = yan
        'Legende ausgeben
        xan = xbem : yan = ybem - 160 * zoomfaktor
        xbem = xan : ybem = yan
        ' The legend boxes and limit labels follow the same 30-unit stacking as in
        ' dxf_speichern_knotenspannung23.
        For gi = 1 To anzahl_farben
            xan = xbem : xen = xan
            yan = ybem + (gi - 1) * 30 * zoomfaktor : yen = yan + 30 * zoomfaktor
            xb = xan + 5 * zoomfaktor : yb = yen
            xc = xb : yc = yan
            'Ekoordinaten  ausgeben
            wert_color = farbe_legende(gi)
            Call dxf_linie_speichern(xan, yan, xen, yen, 15, 1, datei_sichern) 'gr4 links
            Call dxf_linie_speichern(xen, yen, xb, yb, 15, 1, datei_sichern)
            dxf_linie_speichern(xb, yb, xc, yc, 15, 1, datei_sichern)
            dxf_linie_speichern(xc, yc, xan, yan, 15, 1, datei_sichern) 'gr4 rechts
            'Text ausgeben:
            legende_zahl = String.Format(" {0:0.00}", legende_werte(gi))
            Call dxf_text_speichern(xan + 5 * zoomfaktor, yan, 5, 0, legende_zahl, 15, datei_sichern)
            legende_zahl = String.Format(" {0:0.00}", legende_werte(gi + 1))
            Call dxf_text_speichern(xen + 5 * zoomfaktor, yen, 5, 0, legende_zahl, 15, datei_sichern)
        Next gi
        ' The captions sit 15, 25 and 35 zoom units above the top box, with legende_text(3, 1)
        ' highest.
        yan = yen + 5 * zoomfaktor : legende_zahl = legende_text(1, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 10 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        legende_zahl = legende_text(2, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 20 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        legende_zahl = legende_text(3, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 30 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        ' Leader lines and value labels mark the maximum and minimum nodes found by legende,
        ' coloured with the top and bottom band colours.
        gh = legende_werte(anzahl_farben + 2) : xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2) : legende_zahl = "Max-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
        wert_color = farbe_legende(anzahl_farben)
        Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 15, 1, datei_sichern)
        Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        gh = legende_werte(anzahl_farben + 3) : xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2) : legende_zahl = "Min-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
        wert_color = farbe_legende(1)
        Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 15, 1, datei_sichern)
        Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 25 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
    End Sub
    'Eckenspannungen aus 1111 1112 1122 1123= linear gleich 2221 2223 3333 3344 inz @ aus*.is
    'Eckenspannungen 2222 1112 1111 1122 = linear gleich 2223 3334 3333 3344
    Sub dxf_speichern_knotenspannung(ByVal datei_sichern)
        ' Triangle contour like dxf_speichern_knotenspannung3, with these differences: the corner
        ' slots are fixed once from group 1, triangular elements fold their corners, the extents
        ' include both deformed and undeformed positions, an axis cross is drawn, and the max/min
        ' labels are drawn only when CheckBox8 is checked.
        Dim x1, y1, x2, y2, x3, y3, x4, y4 As Single
        Dim ii1, ii2, ii3, ii4 As Integer
        Dim kn1, kn2, kn3, kn4 As Integer
        Dim sigmam4 As Single
        Dim xbspmax, xbspmin, ybspmax, ybspmin As Single
        xbspmax = 10000000
        xbspmin = -10000000
        ybspmax = 10000000
        ybspmin = -10000000
        Dim sigmam, xm, ym As Single
        Dim gi, gj, gh, gg As Integer
        Dim itext1, itext2, i1, i2 As Integer
        Dim xan, yan, xen, yen, xb, yb, xc, yc, xbem, ybem As Single
        Dim legende_zahl As String
        Call legende()
        ' Here ii1 to ii4 are slot indices into ElementNodes, not node numbers, and they are fixed
        ' from group 1 for the whole mesh; kn1 to kn4 below hold the node numbers.
        ii1 = 1
        ii2 = 2
        ii3 = 3
        ii4 = 4
        If GroupTypes(1, 2) > 4 And GroupTypes(1, 3) < 70 Then
            ii1 = 1
            ii2 = 3
            ii3 = 5
            ii4 = 7
        End If
        For gi = 1 To anzahl_farben
            For gj = 1 To ElementCapacity
                GroupNumber = ElementGroups(gj)
                kn1 = ElementNodes(gj, ii1)
                kn2 = ElementNodes(gj, ii2)
                kn3 = ElementNodes(gj, ii3)
                kn4 = ElementNodes(gj, ii4)
                ' When group 1 has column 3 below 20, the third and fourth corners are folded onto
                ' the second and first. The centre then becomes the midpoint of nodes 1 and 2: x1
                ' = 0 and x2 = 10 give xm = 5.
                If GroupTypes(1, 3) < 20 Then
                    'dreieckknoten prismen pyramiden  festlegen
                    kn3 = kn2 : kn4 = kn1
                End If
                x1 = NodeCoordinates(kn1, 1) : y1 = NodeCoordinates(kn1, 2)
                x2 = NodeCoordinates(kn2, 1) : y2 = NodeCoordinates(kn2, 2)
                x3 = NodeCoordinates(kn3, 1) : y3 = NodeCoordinates(kn3, 2)
                x4 = NodeCoordinates(kn4, 1) : y4 = NodeCoordinates(kn4, 2)
                xm = (x1 + x2 + x3 + x4) / 4
                ym = (y1 + y2 + y3 + y4) / 4

                sigmam4 = (NodeValues(kn1, 4) + NodeValues(kn2, 4) + NodeValues(kn3, 4) + NodeValues(kn4, 4)) / 4
                ' Each triangle value averages its two outer corners with the four-corner mean, as
                ' in dxf_speichern_knotenspannung3.
                sigmam = (NodeValues(kn1, 4) + NodeValues(kn2, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x1, y1, x2, y2, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x2, y2, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(xm, ym, x1, y1, 15, 1, datei_sichern)
                    ' The first triangle also writes a line from the middle of edge 1-2 to the
                    ' centre. Each later triangle writes its outer edge, one spoke and its own
                    ' midpoint line; the spoke to its first corner is the one the previous
                    ' triangle writes.
                    Call dxf_linie_speichern((x1 + x2) / 2, (y1 + y2) / 2, xm, ym, 15, 1, datei_sichern)
                End If
                sigmam = (NodeValues(kn2, 4) + NodeValues(kn3, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x2, y2, x3, y3, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x3, y3, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern((x2 + x3) / 2, (y2 + y3) / 2, xm, ym, 15, 1, datei_sichern)
                End If
                sigmam = (NodeValues(kn3, 4) + NodeValues(kn4, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x3, y3, x4, y4, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern((x3 + x4) / 2, (y3 + y4) / 2, xm, ym, 15, 1, datei_sichern)
                End If
                sigmam = (NodeValues(kn1, 4) + NodeValues(kn4, 4) + sigmam4) / 3
                If (sigmam >= legende_werte(gi)) And (sigmam < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    Call dxf_linie_speichern(x1, y1, x4, y4, 15, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, xm, ym, 15, 1, datei_sichern)
                    Call dxf_linie_speichern((x1 + x4) / 2, (y1 + y4) / 2, xm, ym, 15, 1, datei_sichern)
                End If

            Next gj
        Next gi
        ' The start values make the names run backwards. After the loop xbspmin holds the largest
        ' x and xbspmax the smallest, and likewise for y. Positions from both NodeCoordinates and
        ' UndeformedCoordinates are counted.
        For gh = 1 To neck
            If xbspmin < NodeCoordinates(gh, 1) Then xbspmin = NodeCoordinates(gh, 1)
            If xbspmax > NodeCoordinates(gh, 1) Then xbspmax = NodeCoordinates(gh, 1)
            If ybspmin < NodeCoordinates(gh, 2) Then ybspmin = NodeCoordinates(gh, 2)
            If ybspmax > NodeCoordinates(gh, 2) Then ybspmax = NodeCoordinates(gh, 2)

            If xbspmin < UndeformedCoordinates(gh, 1) Then xbspmin = UndeformedCoordinates(gh, 1)
            If xbspmax > UndeformedCoordinates(gh, 1) Then xbspmax = UndeformedCoordinates(gh, 1)
            If ybspmin < UndeformedCoordinates(gh, 2) Then ybspmin = UndeformedCoordinates(gh, 2)
            If ybspmax > UndeformedCoordinates(gh, 2) Then ybspmax = UndeformedCoordinates(gh, 2)

        Next gh
        ' The larger of the two largest coordinates decides the measure: if the largest x exceeds
        ' the largest y, the x range divided by 100 is used, otherwise the y range. Either way the
        ' result is then divided by 5.5.
        If xbspmin > ybspmin Then zoomfaktor = Math.Abs((xbspmin - xbspmax) / 100) Else zoomfaktor = Math.Abs((ybspmin - ybspmax) / 100)
        zoomfaktor = zoomfaktor / 5.5
        ' The anchor starts at the largest y and 100 zoom units left of the smallest x.
        ybem = ybspmin : xbem = xbspmax - 50 * zoomfaktor
        xbem = xbem - 50 * zoomfaktor
        'Legende ausgeben
        gg = 15
        ' It then moves another 10 zoom units left and 210 units down, so the seven 30-unit boxes
        ' end level with the largest y.
        xan = xbem - 10 * zoomfaktor : yan = ybem - 210 * zoomfaktor
        xbem = xan : ybem = yan
        For gi = 1 To anzahl_farben
            xan = xbem : xen = xan
            yan = ybem + (gi - 1) * 30 * zoomfaktor : yen = yan + 30 * zoomfaktor
            xb = xan + 5 * zoomfaktor : yb = yen
            xc = xb : yc = yan
            'Ekoordinaten  ausgeben
            wert_color = farbe_legende(gi)
            Call dxf_linie_speichern(xan, yan, xen, yen, gg, 1, datei_sichern) 'gr4 links
            Call dxf_linie_speichern(xen, yen, xb, yb, gg, 1, datei_sichern)
            dxf_linie_speichern(xb, yb, xc, yc, gg, 1, datei_sichern)
            dxf_linie_speichern(xc, yc, xan, yan, gg, 1, datei_sichern) 'gr4 rechts
            'Text ausgeben:
            If Math.Abs(legende_werte(gi)) < 0.01 Then
                legende_zahl = String.Format(" {0:0.00000}", legende_werte(gi)) : Call dxf_text_speichern(xan + 5 * zoomfaktor, yan, 5, 0, legende_zahl, gg, datei_sichern)
            Else
                legende_zahl = String.Format(" {0:0.00}", legende_werte(gi)) : Call dxf_text_speichern(xan + 5 * zoomfaktor, yan, 5, 0, legende_zahl, gg, datei_sichern)
            End If

            If Math.Abs(legende_werte(gi + 1)) < 0.01 Then
                legende_zahl = String.Format(" {0:0.00000}", legende_werte(gi + 1)) : Call dxf_text_speichern(xen + 5 * zoomfaktor, yen, 5, 0, legende_zahl, gg, datei_sichern)
            Else
                legende_zahl = String.Format(" {0:0.00}", legende_werte(gi + 1)) : Call dxf_text_speichern(xen + 5 * zoomfaktor, yen, 5, 0, legende_zahl, gg, datei_sichern)
            End If
        Next gi
        ' The Integer variables round the text-size ratios. A textgroesse of 9 gives itext1 = 3,
        ' i1 = 3 + 9 = 12, itext2 = 0.75 rounded to 1, and i2 = 3 + 8 * 1 * 3 = 27.
        itext1 = textgroesse / 3 'text stoss nach links 1 cm
        i1 = itext1 + itext1 * itext1 : itext2 = textgroesse / 12 : i2 = itext1 + 8 * itext2 * itext1

        yan = yen + 5 * zoomfaktor : legende_zahl = legende_text(1, 1) : wert_color = 8
        ' The extra offsets itext1, i1 and i2 are added in drawing units as they are, without
        ' zoomfaktor, on top of 17, 27 and 37 zoom units.
        Call dxf_text_speichern(xan, yan + 17 * zoomfaktor + itext1, 5, 0, legende_zahl, gg, datei_sichern)
        legende_zahl = legende_text(2, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 27 * zoomfaktor + i1, 5, 0, legende_zahl, gg, datei_sichern)
        legende_zahl = legende_text(3, 1) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 37 * zoomfaktor + i2, 5, 0, legende_zahl, gg, datei_sichern)
        wert_color = 8
        ' This fixed caption string is printed to the right of the horizontal arrow.
        legende_zahl = "x   (C) 2021 by www.cad-tool.example"
        ' ybspmax normally holds the smallest y after the node loop, so the Else branch puts the
        ' axis origin 35 zoom units below the lowest point.
        If ybspmin < ybspmax Then ybem = ybspmin - 35 * zoomfaktor Else ybem = ybspmax - 35 * zoomfaktor
        ' The axis cross is drawn only when the last screenxy check found no file and set
        ' bildschirmkoordinaten to 0.
        If bildschirmkoordinaten = 0 Then
            ' The horizontal arrow is 30 zoom units long. Its two head strokes start at the tip
            ' and run back 5 units and 1.5 units to each side; the vertical arrow is built the
            ' same way.
            Call dxf_linie_speichern(xbem, ybem, xbem + 30 * zoomfaktor, ybem, 15, 1, datei_sichern)
            Call dxf_linie_speichern(xbem + 30 * zoomfaktor, ybem, xbem + 25 * zoomfaktor, ybem + 1.5 * zoomfaktor, gg, 1, datei_sichern)
            Call dxf_linie_speichern(xbem + 30 * zoomfaktor, ybem, xbem + 25 * zoomfaktor, ybem - 1.5 * zoomfaktor, gg, 1, datei_sichern)
            Call dxf_linie_speichern(xbem, ybem, xbem, ybem + 30 * zoomfaktor, 15, 1, datei_sichern)
            Call dxf_linie_speichern(xbem + 1.5 * zoomfaktor, ybem + 25 * zoomfaktor, xbem, ybem + 30 * zoomfaktor, gg, 1, datei_sichern)
            Call dxf_linie_speichern(xbem - 1.5 * zoomfaktor, ybem + 25 * zoomfaktor, xbem, ybem + 30 * zoomfaktor, gg, 1, datei_sichern)
            ' "y" is written above the vertical arrow and "z" beside the origin; the horizontal
            ' direction is labelled only by the caption text.
            Call dxf_text_speichern(xbem - 8 * zoomfaktor, ybem + 32 * zoomfaktor, 15, 0, "y", gg, datei_sichern)
            Call dxf_text_speichern(xbem + 35 * zoomfaktor, ybem, 5, 0, legende_zahl, gg, datei_sichern)
            Call dxf_text_speichern(xbem - 8 * zoomfaktor, ybem, 5, 0, "z", gg, datei_sichern)
        End If

        ' Max/min markers appear only when CheckBox8 is checked. They use colour 7 and a 25-by-20
        ' leader line.
        If Form3.CheckBox8.Checked = True Then
            ' legende_werte slot anzahl_farben + 2 holds the maximum node's number, converted here
            ' to a whole node index.
            gh = legende_werte(anzahl_farben + 2)
            xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2)
            ' The value label uses five decimals below 0.01 in size, matching the legend rule.
            If Math.Abs(NodeValues(gh, 4)) < 0.01 Then
                legende_zahl = "Max-Wert = " + String.Format(" {0:0.00000}", NodeValues(gh, 4))
            Else
                legende_zahl = "Max-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
            End If

            wert_color = 7
            Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 15, 1, datei_sichern)
            Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
            ' Slot anzahl_farben + 3 holds the minimum node's number.
            gh = legende_werte(anzahl_farben + 3)
            xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2)
            If Math.Abs(NodeValues(gh, 4)) < 0.01 Then
                legende_zahl = "Min-Wert = " + String.Format(" {0:0.00000}", NodeValues(gh, 4))
            Else
                legende_zahl = "Min-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
            End If

            wert_color = 7
            Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 15, 1, datei_sichern)
            Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 5, 0, legende_zahl, 15, datei_sichern)
        End If
    End Sub

    'Linienverformungen sind identisch zu Hüllenverformungen
    Sub dxf_speichern_verformung(ByVal datei_sichern)
        ' Colours whole elements like dxf_speichern_knotenspannung23, but takes corner slots from
        ' group 1 and folds triangles. It passes 14 as the layer argument, takes captions from
        ' column 2 of legende_text, recomputes zoomfaktor only when CheckBox4 is unchecked, and
        ' always draws the axis cross.
        Dim x1, y1, x2, y2, x3, y3, x4, y4, sigmam4 As Single
        Dim xbspmax, xbspmin, ybspmax, ybspmin As Single
        Dim gi, gj, gh, einaus As Integer
        Dim kn1, kn2, kn3, kn4 As Integer
        Dim itext1, itext2, i1, i2 As Integer
        Dim xan, yan, xen, yen, xb, yb, xc, yc, xbem, ybem As Single
        Dim legende_zahl As String
        xbspmax = 10000000
        xbspmin = -10000000
        ybspmax = 10000000
        ybspmin = -10000000
        Call legende()
        Dim ii1, ii2, ii3, ii4 As Integer
        Dim xm, ym As Single
        ' Slot indices are fixed once from group 1 and then used for every element.
        ii1 = 1 : ii2 = 2 : ii3 = 3 : ii4 = 4
        If GroupTypes(1, 2) > 4 And GroupTypes(1, 3) < 70 Then
            ii1 = 1 : ii2 = 3 : ii3 = 5 : ii4 = 7
        End If
        For gi = 1 To anzahl_farben
            For gj = 1 To ElementCapacity
                GroupNumber = ElementGroups(gj)
                kn1 = ElementNodes(gj, ii1)
                kn2 = ElementNodes(gj, ii2)
                kn3 = ElementNodes(gj, ii3)
                kn4 = ElementNodes(gj, ii4)
                ' The same triangle folding as the contour routine: nodes 3 and 4 repeat nodes 2
                ' and 1.
                If GroupTypes(1, 3) < 20 Then
                    'dreieckknoten prismen pyramiden  festlegen
                    kn3 = kn2 : kn4 = kn1
                End If
                x1 = NodeCoordinates(kn1, 1) : y1 = NodeCoordinates(kn1, 2)
                x2 = NodeCoordinates(kn2, 1) : y2 = NodeCoordinates(kn2, 2)
                x3 = NodeCoordinates(kn3, 1) : y3 = NodeCoordinates(kn3, 2)
                x4 = NodeCoordinates(kn4, 1) : y4 = NodeCoordinates(kn4, 2)
                xm = (x1 + x2 + x3 + x4) / 4
                ym = (y1 + y2 + y3 + y4) / 4
                sigmam4 = (NodeValues(kn1, 4) + NodeValues(kn2, 4) + NodeValues(kn3, 4) + NodeValues(kn4, 4)) / 4
                ' The band is chosen from the mean of the four corner values, including any
                ' repeated folded nodes, so for a folded element the value is (v1 + v2 + v2 + v1)
                ' / 4.
                If (sigmam4 >= legende_werte(gi)) And (sigmam4 < (legende_werte(gi + 1))) Then
                    wert_color = farbe_legende(gi)
                    ' A chosen element is written as eight lines: outline, diagonals and midpoint
                    ' crossings, all with layer argument 14.
                    Call dxf_linie_speichern(x1, y1, x2, y2, 14, 1, datei_sichern)
                    Call dxf_linie_speichern(x2, y2, x3, y3, 14, 1, datei_sichern)
                    Call dxf_linie_speichern(x3, y3, x4, y4, 14, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, x1, y1, 14, 1, datei_sichern)
                    Call dxf_linie_speichern(x3, y3, x1, y1, 14, 1, datei_sichern)
                    Call dxf_linie_speichern(x4, y4, x2, y2, 14, 1, datei_sichern)
                    Call dxf_linie_speichern((x1 + x2) / 2, (y1 + y2) / 2, (x4 + x3) / 2, (y4 + y3) / 2, 14, 1, datei_sichern)
                    Call dxf_linie_speichern((x1 + x4) / 2, (y1 + y4) / 2, (x2 + x3) / 2, (y2 + y3) / 2, 14, 1, datei_sichern)
                End If
            Next gj
        Next gi
        ' The legend and the axes below are placed from these extents. With CheckBox4 checked,
        ' zoomfaktor keeps the value the stress contour computed from the same extents.
        For gh = 1 To neck
            If xbspmin < NodeCoordinates(gh, 1) Then xbspmin = NodeCoordinates(gh, 1)
            If xbspmax > NodeCoordinates(gh, 1) Then xbspmax = NodeCoordinates(gh, 1)
            If ybspmin < NodeCoordinates(gh, 2) Then ybspmin = NodeCoordinates(gh, 2)
            If ybspmax > NodeCoordinates(gh, 2) Then ybspmax = NodeCoordinates(gh, 2)

            If xbspmin < UndeformedCoordinates(gh, 1) Then xbspmin = UndeformedCoordinates(gh, 1)
            If xbspmax > UndeformedCoordinates(gh, 1) Then xbspmax = UndeformedCoordinates(gh, 1)
            If ybspmin < UndeformedCoordinates(gh, 2) Then ybspmin = UndeformedCoordinates(gh, 2)
            If ybspmax > UndeformedCoordinates(gh, 2) Then ybspmax = UndeformedCoordinates(gh, 2)


        Next gh
        ' With CheckBox4 checked nothing in this routine assigns zoomfaktor, so all legend and
        ' axis sizes below use the value left by the last routine that set it.
        If Form3.CheckBox4.Checked = False Then
            If xbspmin > ybspmin Then zoomfaktor = Math.Abs((xbspmin - xbspmax) / 100) Else zoomfaktor = Math.Abs((ybspmin - ybspmax) / 100)
            zoomfaktor = zoomfaktor / 5.5
        End If

        ybem = ybspmin
        ' When kontroll_ausdruck is 1, message boxes show intermediate values; each one halts the
        ' routine until it is dismissed.
        If kontroll_ausdruck = 1 Then
            MsgBox("zoom " & zoomfaktor & " " & ybem & " bmax " & ybspmin & " bmin " & ybspmax)
        End If
        ' The anchor is 100 zoom units left of the smallest x, then another 10 units left and 210
        ' units down, as in dxf_speichern_knotenspannung.
        xbem = xbspmax - 50 * zoomfaktor
        xbem = xbem - 50 * zoomfaktor

        ' einaus holds 14 and is passed as the layer argument for the legend, captions and axis
        ' cross.
        einaus = 14 : xan = xbem - 10 * zoomfaktor : yan = ybem - 210 * zoomfaktor  'Legende links
        xbem = xan : ybem = yan
        For gi = 1 To anzahl_farben
            'Legende
            xan = xbem : xen = xan
            yan = ybem + (gi - 1) * 30 * zoomfaktor : yen = yan + 30 * zoomfaktor
            xb = xan + 5 * zoomfaktor : yb = yen
            xc = xb : yc = yan
            wert_color = farbe_legende(gi)
            'Ekoordinaten  ausgeben
            Call dxf_linie_speichern(xan, yan, xen, yen, einaus, 1, datei_sichern) 'gr4 links
            Call dxf_linie_speichern(xen, yen, xb, yb, einaus, 1, datei_sichern)
            dxf_linie_speichern(xb, yb, xc, yc, einaus, 1, datei_sichern)
            dxf_linie_speichern(xc, yc, xan, yan, einaus, 1, datei_sichern) 'gr4 rechts
            'Text ausgeben:
            If Math.Abs(legende_werte(gi)) < 0.01 Then
                legende_zahl = String.Format(" {0:0.00000}", legende_werte(gi)) : Call dxf_text_speichern(xan + 5 * zoomfaktor, yan, 5, 0, legende_zahl, einaus, datei_sichern)
            Else
                legende_zahl = String.Format(" {0:0.00}", legende_werte(gi)) : Call dxf_text_speichern(xan + 5 * zoomfaktor, yan, 5, 0, legende_zahl, einaus, datei_sichern)
            End If

            If Math.Abs(legende_werte(gi + 1)) < 0.01 Then
                legende_zahl = String.Format(" {0:0.00000}", legende_werte(gi + 1)) : Call dxf_text_speichern(xen + 5 * zoomfaktor, yen, 5, 0, legende_zahl, einaus, datei_sichern)
            Else
                legende_zahl = String.Format(" {0:0.00}", legende_werte(gi + 1)) : Call dxf_text_speichern(xen + 5 * zoomfaktor, yen, 5, 0, legende_zahl, einaus, datei_sichern)
            End If

        Next gi
        ' The same integer text offsets as the contour routine; with textgroesse 9 they are 3, 12
        ' and 27.
        itext1 = textgroesse / 3 : i1 = itext1 + itext1 * itext1  'text stoss nach links 1 cm
        itext2 = textgroesse / 12 : i2 = itext1 + 8 * itext2 * itext1  ' 2.textzeile kürzer wegen untertiel M ; 3.noch kürzer
        If kontroll_ausdruck = 1 Then
            MsgBox("textgrosse " & textgroesse & " i1 " & itext1 & " " & i1 & " " & i2 & " zfaktor " & zoomfaktor)
        End If

        ' Unlike the contour routine, these offsets are multiplied by zoomfaktor. With a zoom of
        ' 0.5 the first caption rises by 17 * 0.5 + 3 * 0.5 = 10 units above yan.
        yan = yen + 5 * zoomfaktor : legende_zahl = legende_text(1, 2) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 17 * zoomfaktor + itext1 * zoomfaktor, 5, 0, legende_zahl, einaus, datei_sichern)
        legende_zahl = legende_text(2, 2) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 27 * zoomfaktor + i1 * zoomfaktor, 5, 0, legende_zahl, einaus, datei_sichern)
        legende_zahl = legende_text(3, 2) : wert_color = 8
        Call dxf_text_speichern(xan, yan + 37 * zoomfaktor + i2 * zoomfaktor, 5, 0, legende_zahl, einaus, datei_sichern)
        wert_color = 8 'äusser.
        legende_zahl = "x   (C) 2021 by www.cad-tool.example"
        ' The axis origin goes 35 zoom units below the lowest y. This routine draws the cross with
        ' no check of bildschirmkoordinaten.
        If ybspmin < ybspmax Then ybem = ybspmin - 35 * zoomfaktor Else ybem = ybspmax - 35 * zoomfaktor
        Call dxf_linie_speichern(xbem, ybem, xbem + 30 * zoomfaktor, ybem, einaus, 1, datei_sichern)
        Call dxf_linie_speichern(xbem + 30 * zoomfaktor, ybem, xbem + 25 * zoomfaktor, ybem + 1.5 * zoomfaktor, einaus, 1, datei_sichern)
        Call dxf_linie_speichern(xbem + 30 * zoomfaktor, ybem, xbem + 25 * zoomfaktor, ybem - 1.5 * zoomfaktor, einaus, 1, datei_sichern)
        Call dxf_linie_speichern(xbem, ybem, xbem, ybem + 30 * zoomfaktor, einaus, 1, datei_sichern)
        Call dxf_linie_speichern(xbem + 1.5 * zoomfaktor, ybem + 25 * zoomfaktor, xbem, ybem + 30 * zoomfaktor, einaus, 1, datei_sichern)
        Call dxf_linie_speichern(xbem - 1.5 * zoomfaktor, ybem + 25 * zoomfaktor, xbem, ybem + 30 * zoomfaktor, einaus, 1, datei_sichern)
        ' The "y" label passes einaus where the other labels pass 5 as the third argument.
        Call dxf_text_speichern(xbem - 8 * zoomfaktor, ybem + 32 * zoomfaktor, einaus, 0, "y", einaus, datei_sichern)
        Call dxf_text_speichern(xbem + 35 * zoomfaktor, ybem, 5, 0, legende_zahl, einaus, datei_sichern)
        Call dxf_text_speichern(xbem - 8 * zoomfaktor, ybem, 5, 0, "z", einaus, datei_sichern)
        'max min ausgeben

        If Form3.CheckBox8.Checked = True Then

            ' Max/min markers are gated by CheckBox8 as in the contour routine, but with 14 as the
            ' layer argument.
            gh = legende_werte(anzahl_farben + 2)
            xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2)
            If Math.Abs(NodeValues(gh, 4)) < 0.01 Then
                legende_zahl = "Max-Wert = " + String.Format(" {0:0.00000}", NodeValues(gh, 4))
            Else
                legende_zahl = "Max-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
            End If

            wert_color = 7
            Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 14, 1, datei_sichern)
            Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 5, 0, legende_zahl, 14, datei_sichern)
            gh = legende_werte(anzahl_farben + 3)
            xan = NodeCoordinates(gh, 1) : yan = NodeCoordinates(gh, 2)
            If Math.Abs(NodeValues(gh, 4)) < 0.01 Then
                legende_zahl = "Min-Wert = " + String.Format(" {0:0.00000}", NodeValues(gh, 4))
            Else
                legende_zahl = "Min-Wert = " + String.Format(" {0:0.00}", NodeValues(gh, 4))
            End If

            wert_color = 7
            Call dxf_linie_speichern(xan, yan, xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 14, 1, datei_sichern)
            Call dxf_text_speichern(xan + 25 * zoomfaktor, yan + 20 * zoomfaktor, 5, 0, legende_zahl, 14, datei_sichern)
        End If

    End Sub

    ''' <summary>
    ''' Runs three independent optional passes, gated by CheckBox11, CheckBox12 and CheckBox13: node
    ''' numbers at the nodes, element numbers at element centres, and group numbers at element
    ''' centres.
    ''' </summary>
    Sub numerierungen_ausgeben(ByVal datei_sichern)
        ' ii1 to ii4 are declared Single here and used as array indices; VB rounds them to whole
        ' numbers when indexing.
        Dim x1, y1, x2, y2, x3, y3, x4, y4, xm, ym, ii1, ii2, ii3, ii4 As Single
        Dim gi, gj As Integer
        Dim dummy As String = ""
        ' Label68's text picks the colour: English or German names map to 1 to 9, and "Cyan" is 6
        ' in both lists. Text matching no name leaves wert_color as it was before.
        If Form3.CheckBox11.Checked = True Then
            ' The layer naming call gets 11, the same number later passed as the layer argument
            ' for every node label.
            Call dxf_layerbezeichnung(11)
            If Form3.Label68.Text = "Red" Then wert_color = 1
            If Form3.Label68.Text = "Yellow" Then wert_color = 2
            If Form3.Label68.Text = "Green" Then wert_color = 3
            If Form3.Label68.Text = "Light Blue" Then wert_color = 4
            If Form3.Label68.Text = "Blue" Then wert_color = 5
            If Form3.Label68.Text = "Cyan" Then wert_color = 6
            If Form3.Label68.Text = "Black" Then wert_color = 7
            If Form3.Label68.Text = "Gray" Then wert_color = 8
            If Form3.Label68.Text = "White" Then wert_color = 9
            'wenn form3.choosecolor.visible=false
            If Form3.Label68.Text = "Rot" Then wert_color = 1
            If Form3.Label68.Text = "Gelb" Then wert_color = 2
            If Form3.Label68.Text = "Grün" Then wert_color = 3
            If Form3.Label68.Text = "Hellblau" Then wert_color = 4
            If Form3.Label68.Text = "Blau" Then wert_color = 5
            If Form3.Label68.Text = "Cyan" Then wert_color = 6
            If Form3.Label68.Text = "Schwarz" Then wert_color = 7
            If Form3.Label68.Text = "Grau" Then wert_color = 8
            If Form3.Label68.Text = "Weiss" Then wert_color = 9
            'numerierter knoten
            For gi = 1 To neck
                x1 = NodeCoordinates(gi, 1) : y1 = NodeCoordinates(gi, 2)
                ' Str puts a leading space before non-negative numbers, so node 12 is written as "
                ' 12".
                dummy = Str(gi)

                Call dxf_text_speichern(x1, y1, 5, 0, dummy, 11, datei_sichern)
            Next
        End If
        If Form3.CheckBox12.Checked = True Then
            ' The element pass names layer 12 and takes its colour from Label69, with the same
            ' name table.
            Call dxf_layerbezeichnung(12)
            If Form3.Label69.Text = "Red" Then wert_color = 1
            If Form3.Label69.Text = "Yellow" Then wert_color = 2
            If Form3.Label69.Text = "Green" Then wert_color = 3
            If Form3.Label69.Text = "Light Blue" Then wert_color = 4
            If Form3.Label69.Text = "Blue" Then wert_color = 5
            If Form3.Label69.Text = "Cyan" Then wert_color = 6
            If Form3.Label69.Text = "Black" Then wert_color = 7
            If Form3.Label69.Text = "Gray" Then wert_color = 8
            If Form3.Label69.Text = "White" Then wert_color = 9
            If Form3.Label69.Text = "Rot" Then wert_color = 1
            If Form3.Label69.Text = "Gelb" Then wert_color = 2
            If Form3.Label69.Text = "Grün" Then wert_color = 3
            If Form3.Label69.Text = "Hellblau" Then wert_color = 4
            If Form3.Label69.Text = "Blau" Then wert_color = 5
            If Form3.Label69.Text = "Cyan" Then wert_color = 6
            If Form3.Label69.Text = "Schwarz" Then wert_color = 7
            If Form3.Label69.Text = "Grau" Then wert_color = 8
            If Form3.Label69.Text = "Weiss" Then wert_color = 9
            'Numerierte Elemente
            For gj = 1 To ElementCapacity
                GroupNumber = ElementGroups(gj)
                ii1 = ElementNodes(gj, 1)
                ii2 = ElementNodes(gj, 2)
                ii3 = ElementNodes(gj, 3)
                ii4 = ElementNodes(gj, 4)
                ' The corner slot choice follows each element's own group, while the folding test
                ' below looks at group 1.
                If GroupTypes(GroupNumber, 2) > 4 And GroupTypes(GroupNumber, 3) < 70 Then
                    ii1 = ElementNodes(gj, 1)
                    ii2 = ElementNodes(gj, 3)
                    ii3 = ElementNodes(gj, 5)
                    ii4 = ElementNodes(gj, 7)
                End If
                ' With folding, the label point becomes the midpoint of the first two corners:
                ' corners at x = 0 and x = 10 put the number at x = 5.
                If GroupTypes(1, 3) < 20 Then
                    'dreieckknoten prismen pyramiden  festlegen
                    ii3 = ii2 : ii4 = ii1
                End If
                x1 = NodeCoordinates(ii1, 1) : y1 = NodeCoordinates(ii1, 2)
                x2 = NodeCoordinates(ii2, 1) : y2 = NodeCoordinates(ii2, 2)
                x3 = NodeCoordinates(ii3, 1) : y3 = NodeCoordinates(ii3, 2)
                x4 = NodeCoordinates(ii4, 1) : y4 = NodeCoordinates(ii4, 2)
                xm = (x1 + x2 + x3 + x4) / 4  'schwerpunkt für numerierung
                ym = (y1 + y2 + y3 + y4) / 4
                ' The element's loop index is the number written, so element 3 shows " 3".
                dummy = Str(gj)
                Call dxf_text_speichern(xm, ym, 5, 0, dummy, 12, datei_sichern)
            Next
        End If
        'Gruppennummern numerieren
        If Form3.CheckBox13.Checked = True Then
            ' This pass neither names a layer nor sets wert_color, so it keeps the colour left by
            ' the previous pass or earlier code; 19 is its layer argument.
            For gj = 1 To ElementCapacity
                GroupNumber = ElementGroups(gj)
                ii1 = ElementNodes(gj, 1)
                ii2 = ElementNodes(gj, 2)
                ii3 = ElementNodes(gj, 3)
                ii4 = ElementNodes(gj, 4)
                'schub(gr 8)
                If GroupTypes(GroupNumber, 2) > 4 And GroupTypes(GroupNumber, 3) < 70 Then
                    ii1 = ElementNodes(gj, 1)
                    ii2 = ElementNodes(gj, 3)
                    ii3 = ElementNodes(gj, 5)
                    ii4 = ElementNodes(gj, 7)
                End If
                If GroupTypes(1, 3) < 20 Then
                    'dreieckknoten prismen pyramiden  festlegen
                    ii3 = ii2 : ii4 = ii1
                End If
                x1 = NodeCoordinates(ii1, 1) : y1 = NodeCoordinates(ii1, 2)
                x2 = NodeCoordinates(ii2, 1) : y2 = NodeCoordinates(ii2, 2)
                x3 = NodeCoordinates(ii3, 1) : y3 = NodeCoordinates(ii3, 2)
                x4 = NodeCoordinates(ii4, 1) : y4 = NodeCoordinates(ii4, 2)
                xm = (x1 + x2 + x3 + x4) / 4  'schwerpunkt für numerierung
                ym = (y1 + y2 + y3 + y4) / 4
                ' GroupNumber, taken from ElementGroups(gj), is the number printed at the element
                ' centroid.
                dummy = Str(GroupNumber)
                ' One label is written per element, so a group number appears once for every
                ' element of that group.
                Call dxf_text_speichern(xm, ym, 5, 0, dummy, 19, datei_sichern)
            Next
        End If

    End Sub

    'Legendenwerte 3 (5.5.2011)
    Sub legende()
        ' Scans NodeValues(…,4) over nodes 1 to neck for its extremes, reads seven band colours
        ' from Form3 labels, and fills legende_werte. Slots 1 to 8 hold the band limits from
        ' minimum to maximum, slot 9 the maximum node and slot 10 the minimum node. Every plotting
        ' routine reads these arrays after calling this.
        Dim gi, iji As Integer
        ' ReDim without Preserve resets ElementFlags to a fresh array with upper bound
        ' ElementCapacity * 8 on every call.
        ReDim ElementFlags(ElementCapacity * 8)
        ' The array is filled with 2 only when wert is 1 on entry. Because wert is set to 2 right
        ' after, a second call clears the array and leaves it unfilled unless other code has set
        ' wert back to 1.
        If wert = 1 Then
            For gi = 1 To ElementCapacity * 8
                ElementFlags(gi) = 2
            Next gi
        End If
        wert = 2
        Dim al, ao As Single
        Dim ku, minit As Integer
        ' This test passes every time, since wert was just set to 2.
        If wert = 2 Then
            ' al starts at -1e7 and ao at +1e7, so the first node replaces both. Strict
            ' comparisons keep the lowest-numbered node among ties. With neck = 0, ku and minit
            ' stay 0.
            al = -10000000 'start für min-max-wert
            ao = -al
            For iji = 1 To neck
                If al < NodeValues(iji, 4) Then
                    al = NodeValues(iji, 4)
                    ku = iji 'maximalknoten
                End If
                If ao > NodeValues(iji, 4) Then
                    ao = NodeValues(iji, 4)
                    minit = iji 'minimalknoten
                End If
            Next iji
            ' The band count is fixed at 7, one band for each of the seven colour labels read
            ' below.
            anzahl_farben = 7

            ' Label13 sets the colour of the top band, farbe_legende(7). Text matching no name
            ' keeps whatever wert_color already held, which may be a colour set by an earlier
            ' call.
            If Form3.Label13.Text = "Red" Then wert_color = 1
            If Form3.Label13.Text = "Yellow" Then wert_color = 2
            If Form3.Label13.Text = "Green" Then wert_color = 3
            If Form3.Label13.Text = "Light Blue" Then wert_color = 4
            If Form3.Label13.Text = "Blue" Then wert_color = 5
            If Form3.Label13.Text = "Cyan" Then wert_color = 6
            If Form3.Label13.Text = "Black" Then wert_color = 7
            If Form3.Label13.Text = "Gray" Then wert_color = 8
            If Form3.Label13.Text = "White" Then wert_color = 9
            'wenn form3.choosecolor.visible=false
            If Form3.Label13.Text = "Rot" Then wert_color = 1
            If Form3.Label13.Text = "Gelb" Then wert_color = 2
            If Form3.Label13.Text = "Grün" Then wert_color = 3
            If Form3.Label13.Text = "Hellblau" Then wert_color = 4
            If Form3.Label13.Text = "Blau" Then wert_color = 5
            If Form3.Label13.Text = "Cyan" Then wert_color = 6
            If Form3.Label13.Text = "Schwarz" Then wert_color = 7
            If Form3.Label13.Text = "Grau" Then wert_color = 8
            If Form3.Label13.Text = "Weiss" Then wert_color = 9


            farbe_legende(7) = wert_color


            ' Label58 sets band 6, with the same name table.
            If Form3.Label58.Text = "Red" Then wert_color = 1
            If Form3.Label58.Text = "Yellow" Then wert_color = 2
            If Form3.Label58.Text = "Green" Then wert_color = 3
            If Form3.Label58.Text = "Light Blue" Then wert_color = 4
            If Form3.Label58.Text = "Blue" Then wert_color = 5
            If Form3.Label58.Text = "Cyan" Then wert_color = 6
            If Form3.Label58.Text = "Black" Then wert_color = 7
            If Form3.Label58.Text = "Gray" Then wert_color = 8
            If Form3.Label58.Text = "White" Then wert_color = 9
            'wenn form3.choosecolor.visible=false
            If Form3.Label58.Text = "Rot" Then wert_color = 1
            If Form3.Label58.Text = "Gelb" Then wert_color = 2
            If Form3.Label58.Text = "Grün" Then wert_color = 3
            If Form3.Label58.Text = "Hellblau" Then wert_color = 4
            If Form3.Label58.Text = "Blau" Then wert_color = 5
            If Form3.Label58.Text = "Cyan" Then wert_color = 6
            If Form3.Label58.Text = "Schwarz" Then wert_color = 7
            If Form3.Label58.Text = "Grau" Then wert_color = 8
            If Form3.Label58.Text = "Weiss" Then wert_color = 9

            farbe_legende(6) = wert_color

            ' Label59 sets band 5.
            If Form3.Label59.Text = "Red" Then wert_color = 1
            If Form3.Label59.Text = "Yellow" Then wert_color = 2
            If Form3.Label59.Text = "Green" Then wert_color = 3
            If Form3.Label59.Text = "Light Blue" Then wert_color = 4
            If Form3.Label59.Text = "Blue" Then wert_color = 5
            If Form3.Label59.Text = "Cyan" Then wert_color = 6
            If Form3.Label59.Text = "Black" Then wert_color = 7
            If Form3.Label59.Text = "Gray" Then wert_color = 8
            If Form3.Label59.Text = "White" Then wert_color = 9
            'wenn form3.choosecolor.visible=false
            If Form3.Label59.Text = "Rot" Then wert_color = 1
            If Form3.Label59.Text = "Gelb" Then wert_color = 2
            If Form3.Label59.Text = "Grün" Then wert_color = 3
            If Form3.Label59.Text = "Hellblau" Then wert_color = 4
            If Form3.Label59.Text = "Blau" Then wert_color = 5
            If Form3.Label59.Text = "Cyan" Then wert_color = 6
            If Form3.Label59.Text = "Schwarz" Then wert_color = 7
            If Form3.Label59.Text = "Grau" Then wert_color = 8
            If Form3.Label59.Text = "Weiss" Then wert_color = 9

            farbe_legende(5) = wert_color


            ' Label60 sets band 4.
            If Form3.Label60.Text = "Red" Then wert_color = 1
            If Form3.Label60.Text = "Yellow" Then wert_color = 2
            If Form3.Label60.Text = "Green" Then wert_color = 3
            If Form3.Label60.Text = "Light Blue" Then wert_color = 4
            If Form3.Label60.Text = "Blue" Then wert_color = 5
            If Form3.Label60.Text = "Cyan" Then wert_color = 6
            If Form3.Label60.Text = "Black" Then wert_color = 7
            If Form3.Label60.Text = "Gray" Then wert_color = 8
            If Form3.Label60.Text = "White" Then wert_color = 9
            'wenn form3.choosecolor.visible=false
            If Form3.Label60.Text = "Rot" Then wert_color = 1
            If Form3.Label60.Text = "Gelb" Then wert_color = 2
            If Form3.Label60.Text = "Grün" Then wert_color = 3
            If Form3.Label60.Text = "Hellblau" Then wert_color = 4
            If Form3.Label60.Text = "Blau" Then wert_color = 5
            If Form3.Label60.Text = "Cyan" Then wert_color = 6
            If Form3.Label60.Text = "Schwarz" Then wert_color = 7
            If Form3.Label60.Text = "Grau" Then wert_color = 8
            If Form3.Label60.Text = "Weiss" Then wert_color = 9


            farbe_legende(4) = wert_color


            ' Label61 sets band 3.
            If Form3.Label61.Text = "Red" Then wert_color = 1
            If Form3.Label61.Text = "Yellow" Then wert_color = 2
            If Form3.Label61.Text = "Green" Then wert_color = 3
            If Form3.Label61.Text = "Light Blue" Then wert_color = 4
            If Form3.Label61.Text = "Blue" Then wert_color = 5
            If Form3.Label61.Text = "Cyan" Then wert_color = 6
            If Form3.Label61.Text = "Black" Then wert_color = 7
            If Form3.Label61.Text = "Gray" Then wert_color = 8
            If Form3.Label61.Text = "White" Then wert_color = 9
            'wenn form3.choosecolor.visible=false
            If Form3.Label61.Text = "Rot" Then wert_color = 1
            If Form3.Label61.Text = "Gelb" Then wert_color = 2
            If Form3.Label61.Text = "Grün" Then wert_color = 3
            If Form3.Label61.Text = "Hellblau" Then wert_color = 4
            If Form3.Label61.Text = "Blau" Then wert_color = 5
            If Form3.Label61.Text = "Cyan" Then wert_color = 6
            If Form3.Label61.Text = "Schwarz" Then wert_color = 7
            If Form3.Label61.Text = "Grau" Then wert_color = 8
            If Form3.Label61.Text = "Weiss" Then wert_color = 9


            farbe_legende(3) = wert_color

            ' Label62 sets band 2.
            If Form3.Label62.Text = "Red" Then wert_color = 1
            If Form3.Label62.Text = "Yellow" Then wert_color = 2
            If Form3.Label62.Text = "Green" Then wert_color = 3
            If Form3.Label62.Text = "Light Blue" Then wert_color = 4
            If Form3.Label62.Text = "Blue" Then wert_color = 5
            If Form3.Label62.Text = "Cyan" Then wert_color = 6
            If Form3.Label62.Text = "Black" Then wert_color = 7
            If Form3.Label62.Text = "Gray" Then wert_color = 8
            If Form3.Label62.Text = "White" Then wert_color = 9

            'wenn form3.choosecolor.visible=false
            If Form3.Label62.Text = "Rot" Then wert_color = 1
            If Form3.Label62.Text = "Gelb" Then wert_color = 2
            If Form3.Label62.Text = "Grün" Then wert_color = 3
            If Form3.Label62.Text = "Hellblau" Then wert_color = 4
            If Form3.Label62.Text = "Blau" Then wert_color = 5
            If Form3.Label62.Text = "Cyan" Then wert_color = 6
            If Form3.Label62.Text = "Schwarz" Then wert_color = 7
            If Form3.Label62.Text = "Grau" Then wert_color = 8
            If Form3.Label62.Text = "Weiss" Then wert_color = 9
            farbe_legende(2) = wert_color

            ' Label63 sets the lowest band, farbe_legende(1), which also colours the minimum
            ' marker.
            If Form3.Label63.Text = "Red" Then wert_color = 1
            If Form3.Label63.Text = "Yellow" Then wert_color = 2
            If Form3.Label63.Text = "Green" Then wert_color = 3
            If Form3.Label63.Text = "Light Blue" Then wert_color = 4
            If Form3.Label63.Text = "Blue" Then wert_color = 5
            If Form3.Label63.Text = "Cyan" Then wert_color = 6
            If Form3.Label63.Text = "Black" Then wert_color = 7
            If Form3.Label63.Text = "Gray" Then wert_color = 8
            If Form3.Label63.Text = "White" Then wert_color = 9

            'wenn form3.choosecolor.visible=false
            If Form3.Label63.Text = "Rot" Then wert_color = 1
            If Form3.Label63.Text = "Gelb" Then wert_color = 2
            If Form3.Label63.Text = "Grün" Then wert_color = 3
            If Form3.Label63.Text = "Hellblau" Then wert_color = 4
            If Form3.Label63.Text = "Blau" Then wert_color = 5
            If Form3.Label63.Text = "Cyan" Then wert_color = 6
            If Form3.Label63.Text = "Schwarz" Then wert_color = 7
            If Form3.Label63.Text = "Grau" Then wert_color = 8
            If Form3.Label63.Text = "Weiss" Then wert_color = 9
            farbe_legende(1) = wert_color

            'schleife farbtöne+1 anzahl_farben
            al = (al - ao) / anzahl_farben
            ' Slot 1 receives the minimum; the loop below writes the same value there again for gi
            ' = 1.
            legende_werte(1) = ao 'minimum
            ' Eight limits are computed (anzahl_farben + 1), one more than the number of bands.
            For gi = 1 To anzahl_farben + 1
                legende_werte(gi) = (gi - 1) * al + ao
            Next gi
            ' The node numbers are stored in the limits array next to the band limits, so a caller
            ' must read slots 9 and 10 as node indices, not values.
            legende_werte(anzahl_farben + 2) = ku 'maximalknoten
            legende_werte(anzahl_farben + 3) = minit 'minimalknoten
        End If
        ' Each of the eight limits is raised by 1e-10. A limit of exactly 0 becomes 1e-10, so an
        ' element mean of exactly 0 lands in the band below it. With a band width of 0 no mean
        ' passes the half-open test, and nothing is coloured.
        For gi = 1 To anzahl_farben + 1
            legende_werte(gi) = legende_werte(gi) + 0.0000000001
        Next gi
    End Sub

End Module
