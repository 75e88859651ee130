''' <summary>
''' Turns a finite-element model and its results into an ASCII DXF drawing. dxf_erstellen drives the
''' run: einladen reads the model file through zeile_zerlegen into module-wide arrays, a
''' StreamWriter is opened, dxf_kopf_speichern writes the tables and opens the entity section, the
''' drawing routines append LINE and TEXT entities, and dxf_schliessen ends the file and closes the
''' writer. The writer is passed on as an untyped parameter and is called late-bound. Lines take
''' their colour from wert_color, which the mesh, edge, support and load routines set from a Form3
''' label, and every entity takes its layer name from dxf_layerbezeichnung through layer_name.
''' zoomfaktor comes from the mesh routines and scales symbols and text heights, so it has to be
''' computed before they run.
''' </summary>
Module DxfExport
    ''' <summary>
    ''' Runs one export from start to end: it loads the model, opens the output file, writes the
    ''' header, draws the parts chosen by Form3's check boxes and closes the file. wert_1 picks the
    ''' set of controls: 0 uses Text1, Text4 and ProgressBar1, and 1 uses TextBox15, TextBox17 and
    ''' ProgressBar2. wert_1 and wert are both reset to 0 at the end, so a caller has to set wert_1
    ''' again before each run.
    ''' </summary>
    Public Sub dxf_erstellen()

        'Module nur für die Ausgabe einer DXF_Datei benötigt
        'Achsen   knoten   belastung

        textgroesse = Val(Form3.TextBox2.Text)
        ' The text size read from TextBox2 just above is used for every text entity. A blank or
        ' non-numeric entry gives 0, which dxf_text_speichern then replaces with 5.
        If wert_1 = 0 Then Form3.ProgressBar1.Visible = True
        If wert_1 = 1 Then Form3.ProgressBar2.Visible = True
        If wert_1 = 0 Then Form3.ProgressBar1.Value = 0
        If wert_1 = 1 Then Form3.ProgressBar2.Value = 0
        ' einladen clears all counts before it checks that the file exists. If the FEM file is
        ' missing, the export carries on with zero nodes, elements, supports and load cases.
        einladen()
        If wert_1 = 0 Then Form3.ProgressBar1.Value = 25
        If wert_1 = 1 Then Form3.ProgressBar2.Value = 25
        ' The working directory changes to the program folder only after einladen has run. A
        ' relative FEM path is therefore resolved against the old directory, while a relative
        ' output path from Text4 or TextBox17 is created in the program folder. ChDrive takes the
        ' first character of the path as the drive.
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        Dim datei_sichern As String
        If wert_1 = 0 Then datei_sichern = Form3.Text4.Text Else datei_sichern = Form3.TextBox17.Text

        If kontroll_ausdruck = 1 Then MsgBox("fertig nach einladen")


        Dim fInfo1 As New System.IO.FileInfo(datei_sichern)

        Dim sw1 As System.IO.StreamWriter
        ' Opening the writer replaces any existing file of that name. The writer is closed only in
        ' dxf_schliessen after L0, and every jump to L0 still passes through that call.
        sw1 = New System.IO.StreamWriter(datei_sichern)

        ' The header has to come first, because it writes the TABLES section and opens the
        ' ENTITIES section that all later writers append to.
        dxf_kopf_speichern(sw1)
        If wert_1 = 0 Then Form3.ProgressBar1.Value = 50
        If wert_1 = 1 Then Form3.ProgressBar2.Value = 50
        bildschirmkoordinaten_screenxy_einlesen(1)

        ' Both branches set zoomfaktor from the node extents, and only dxf_speichern_netz also
        ' draws the element outlines. The factor must be known at this point, because support
        ' symbols, load symbols and every text height below are scaled by it.
        If Form3.CheckBox1.Checked = True Then dxf_speichern_netz(sw1) Else dxf_speichern_netz2(sw1)
        If kontroll_ausdruck = 1 Then MsgBox("fertig nach netz")

        If Form3.CheckBox6.Checked = True Then kantenmodell_dxf(sw1)

        ' When sta_nicht_starten is 1, supports and loads are drawn here. The jump to L0 further
        ' down then skips the second block near the end, so they are written only once.
        If sta_nicht_starten = 1 Then
            If Form3.CheckBox14.Checked = True Then dxf_randbedingungen_speichern(sw1)
            If Form3.CheckBox15.Checked = True Then dxf_belastungen_speichern(sw1)
        End If
        numerierungen_ausgeben(sw1)
        If kontroll_ausdruck = 1 Then MsgBox("fertig nach kanten,rand,bela und numerierung")
        ' This keeps columns 1 and 2 of NodeCoordinates as they are before the block below adds
        ' scaled NodeValues to them.
        ReDim UndeformedCoordinates(0 To neck, 0 To 2)
        For ii = 1 To neck
            UndeformedCoordinates(ii, 1) = NodeCoordinates(ii, 1)
            UndeformedCoordinates(ii, 2) = NodeCoordinates(ii, 2)
        Next ii
        bildschirmkoordinaten_screenxy_einlesen(2)
        If wert_1 = 0 Then Form3.ProgressBar1.Value = 70
        If wert_1 = 1 Then Form3.ProgressBar2.Value = 70
        If kontroll_ausdruck = 1 Then MsgBox("vor sta einladen")
        ' STA results are loaded only when bildschirmkoordinaten and sta_nicht_starten are both 0.
        ' The next line ends the result part for bildschirmkoordinaten = 10 or for a run without
        ' STA data.
        If bildschirmkoordinaten = 0 Then If sta_nicht_starten = 0 Then form1.sta_datei_einladen()
        If bildschirmkoordinaten = 10 Or sta_nicht_starten = 1 Then GoTo L0

        ' Nodes are shifted only when the first group has type 2 and screen coordinates are off.
        ' Any other model keeps its undeformed positions for the drawings below.
        If GroupTypes(1, 1) = 2 Then
            If bildschirmkoordinaten = 0 Then
                Dim multi As Single = 1.0#
                ' Val gives 0 for a blank or non-numeric entry, and the next line turns that into
                ' factor 1. An empty box therefore means true scale rather than no shift.
                multi = Val(Form3.TextBox3.Text)
                If multi = 0 Then multi = 1.0#
                For iiii = 1 To neck
                    ' Example: x = 2.0, NodeValues = 0.001 and multi = 100 give 2.1. Everything
                    ' drawn from NodeCoordinates after this point uses the shifted positions.
                    NodeCoordinates(iiii, 1) = NodeCoordinates(iiii, 1) + NodeValues(iiii, 1) * multi
                    NodeCoordinates(iiii, 2) = NodeCoordinates(iiii, 2) + NodeValues(iiii, 2) * multi
                    NodeCoordinates(iiii, 3) = NodeCoordinates(iiii, 3) + NodeValues(iiii, 3) * multi
                Next iiii
            End If
        End If
        If kontroll_ausdruck = 1 Then MsgBox("nach sta")
        ' Only supports whose direction equals nver get a label, showing the value with two
        ' decimals and the unit. The layer is 21 + direction, so after the remapping below,
        ' directions 1, 2 and 3 land on layers 22, 23 and 24, the X, Y and Z reaction-force
        ' layers.
        If Form3.CheckBox7.Checked = True And bildschirmkoordinaten = 0 Then
            Dim k9, l9 As Integer
            Dim aa, bb As Single

            Dim f1 As String
            Dim einh As String
            einh = "N"
            ' The unit defaults to "N". Only the two exact ComboBox12 texts tested here change it.
            If Form3.ComboBox12.Text = "kN/m*m und m" Then einh = "kN"
            If Form3.ComboBox12.Text = "keine Einheiten" Then einh = ""

            For ir = 1 To nrand

                l9 = SupportValues(ir, 1)
                aa = NodeCoordinates(l9, 1)
                bb = NodeCoordinates(l9, 2)
                If nver = SupportValues(ir, 2) Then
                    f1 = String.Format(" {0:0.00}", SupportValues(ir, 3)) + einh
                    k9 = SupportValues(ir, 2)

                    If GroupTypes(1, 1) = 3 And GroupTypes(1, 3) < 70 Then
                        ' Worked through: 1 becomes 3, 2 becomes 1 and 3 becomes 2. The first
                        ' matching single-line If ends the chain, so each value changes only once.
                        ' The same mapping appears again in the load and support routines.
                        If k9 = 1 Then k9 = 3 Else If k9 = 2 Then k9 = 1 Else If k9 = 3 Then k9 = 2 'hier werden die Komponenten im Vergleich zu den Schnitten im Winkel um 45 Grad gedreht
                    End If

                    ' The size argument 5 has no effect, because dxf_text_speichern replaces it
                    ' with textgroesse times zoomfaktor.
                    dxf_text_speichern(aa, bb, 5, 0, f1, 21 + k9, sw1)
                End If
            Next ir
        End If

        ' Setting wert = 100 makes the next kantenmodell_dxf take its colour from Label68 instead
        ' of Label65, and that routine resets wert to 0. The loop then writes column 4 of
        ' NodeValues at each node on layer 20.
        If Form3.CheckBox3.Checked = True Then
            wert = 100
            kantenmodell_dxf(sw1)
            Dim ax, ay As Single
            Dim stz As String
            For inode = 1 To neck
                ax = NodeCoordinates(inode, 1)
                ay = NodeCoordinates(inode, 2)
                stz = String.Format(" {0:0.00}", NodeValues(inode, 4))
                dxf_text_speichern(ax, ay, 5, 0, stz, 20, sw1)
            Next inode

        End If

        If Form3.CheckBox4.Checked = True Then
            If kontroll_ausdruck = 1 Then MsgBox("vor spannkn")
            dxf_speichern_knotenspannung(sw1)
        End If
        ' Column 4 is overwritten here with the column selected by nver. The CheckBox3 labels
        ' above printed column 4 before this copy, and the CheckBox5 labels below print it after,
        ' so moving this copy changes what those layers show.
        If bildschirmkoordinaten = 0 Then
            For inode = 1 To neck
                NodeValues(inode, 4) = NodeValues(inode, nver)
            Next inode
        Else : GoTo L0
        End If
        ' Same as the CheckBox3 block, but it writes to layer 21 and shows the values copied from
        ' column nver.
        If Form3.CheckBox5.Checked = True Then
            wert = 100
            kantenmodell_dxf(sw1)
            Dim ax, ay As Single
            Dim stz As String
            For inode = 1 To neck
                ax = NodeCoordinates(inode, 1)
                ay = NodeCoordinates(inode, 2)
                stz = String.Format(" {0:0.00}", NodeValues(inode, 4))
                dxf_text_speichern(ax, ay, 5, 0, stz, 21, sw1)
            Next inode

        End If
        If Form3.CheckBox2.Checked = True Then
            If kontroll_ausdruck = 1 Then MsgBox("vor verformung")
            dxf_speichern_verformung(sw1)
        End If

        ' This block is reached only when sta_nicht_starten was 0 and screen coordinates are off.
        ' It is the counterpart of the block near the top.
        If Form3.CheckBox14.Checked = True Then
            dxf_randbedingungen_speichern(sw1)
        End If
        If Form3.CheckBox15.Checked = True Then
            dxf_belastungen_speichern(sw1)
        End If

' Every path ends here. Resetting sta_nicht_starten sends the next run through the STA branch
' unless a caller sets it to 1 again.
L0:
        sta_nicht_starten = 0
        If wert_1 = 0 Then Form3.ProgressBar1.Value = 100
        If wert_1 = 1 Then Form3.ProgressBar2.Value = 100
        ' dxf_schliessen writes ENDSEC and EOF and then closes the writer. Without it the file
        ' would have no end markers, and text still held in the writer's buffer might never reach
        ' the disk.
        dxf_schliessen(sw1)
        If language = 0 Then MsgBox("Die DXF-Datei ist fertig und kann mit CAD gestartet werden!") Else MsgBox("The DXF-File is created and can be viewed with CAD!")
        If wert_1 = 0 Then Form3.ProgressBar1.Visible = False
        If wert_1 = 1 Then Form3.ProgressBar2.Visible = False
        wert = 0
        wert_1 = 0
    End Sub
    ''' <summary>
    ''' Writes node numbers at the nodes on layer 11, element numbers at the element centres on
    ''' layer 12, and one signed value per node on layer 14. The size values xx passed on have no
    ''' effect, because dxf_text_speichern replaces them with its own height.
    ''' </summary>
    Public Sub dxf_knoten(datei_sichern)

        Dim x_koord, y_koord, xx, yy As Single
        Dim nr_text As Integer

        Dim f1 As String
        Dim zoom1 As Single
        zoom1 = 1.0#
        xx = 0.1 * zoom1
        yy = 0

        For nr_text1 = 1 To neck
            ' Str puts a blank in front of non-negative numbers, so node 7 is written as " 7".
            f1 = Str(nr_text1)

            x_koord = NodeCoordinates(nr_text1, 1)
            y_koord = NodeCoordinates(nr_text1, 2)
            dxf_text_speichern(x_koord, y_koord, xx, yy, f1, 11, datei_sichern)
        Next nr_text1

        xx = 0.15 * zoom1
        For nr_text2 = 1 To ElementCapacity
            GroupNumber = ElementGroups(nr_text2)
            Dim ele1, ele2, ele3, ele4 As Integer
            ele1 = ElementNodes(nr_text2, 1)
            ele2 = ElementNodes(nr_text2, 2)
            ele3 = ElementNodes(nr_text2, 3)
            ele4 = ElementNodes(nr_text2, 4)
            ' For groups whose GroupTypes column 2 exceeds 4, the corners are ElementNodes columns
            ' 1, 3, 5 and 7. The centre is the mean of the four corners: for example, (0,0),
            ' (2,0), (2,1) and (0,1) give (1, 0.5).
            If GroupTypes(GroupNumber, 2) > 4 Then '9-knoten Element
                ele1 = ElementNodes(nr_text2, 1)
                ele2 = ElementNodes(nr_text2, 3)
                ele3 = ElementNodes(nr_text2, 5)
                ele4 = ElementNodes(nr_text2, 7)
            End If

            Dim x1, x2, x3, x4, y1, y2, y3, y4 As Single
            x1 = NodeCoordinates(ele1, 1)
            y1 = NodeCoordinates(ele1, 2)
            x2 = NodeCoordinates(ele2, 1)
            y2 = NodeCoordinates(ele2, 2)
            x3 = NodeCoordinates(ele3, 1)
            y3 = NodeCoordinates(ele3, 2)
            x4 = NodeCoordinates(ele4, 1)
            y4 = NodeCoordinates(ele4, 2)
            Dim x_elem_mitte, y_elem_mitte As Single
            x_elem_mitte = (x1 + x2 + x3 + x4) / 4
            y_elem_mitte = (y1 + y2 + y3 + y4) / 4
            f1 = Str(nr_text2)

            dxf_text_speichern(x_elem_mitte, y_elem_mitte, xx, yy, f1, 12, datei_sichern)
        Next nr_text2
        'Knotenwerte ausgeben
        xx = 0.1 * zoom1
        yy = 0

        ' Column 4 receives the node's x coordinate, and its sign decides where column 1 is added:
        ' to vz_min when x is negative, to vz_max when x is positive, and to neither when x is 0.
        ' Neither array is cleared here, so the sums build up over repeated calls.
        For nn = 1 To neck
            NodeValues(nn, 4) = NodeCoordinates(nn, 1)
            If NodeValues(nn, 4) < 0 Then vz_min(nn) = vz_min(nn) + NodeValues(nn, 1)
            If NodeValues(nn, 4) > 0 Then vz_max(nn) = vz_max(nn) + NodeValues(nn, 1)
        Next nn

        ' The value with the larger magnitude wins: vz_max, unless the absolute value of vz_min is
        ' greater. For example, vz_min −0.003 and vz_max 0.002 give −0.003, printed after × 1000
        ' as " -3.00". This local wert hides the module-wide wert.
        For ip = 1 To neck
            Dim wert As Single
            wert = vz_max(ip)
            If Math.Abs(vz_min(ip)) > vz_max(ip) Then wert = vz_min(ip)
            f1 = String.Format(" {0:0.00}", wert * 1000)
            Dim ll1 As Integer
            ll1 = Len(f1)
            ' Under a culture with a decimal comma, the comma is replaced by a point, because DXF
            ' numbers use a point.
            For i = 1 To ll1
                If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
            Next i
            x_koord = NodeCoordinates(ip, 1)
            y_koord = NodeCoordinates(ip, 2)
            dxf_text_speichern(x_koord, y_koord, xx, yy, f1, 14, datei_sichern)


        Next ip


    End Sub

    ''' <summary>
    ''' Draws the load case ilast on layer 17, whose name depends on the load type. The colour comes
    ''' from Label67, where English and German names give the same number. Any other label text
    ''' leaves wert_color at its previous value.
    ''' </summary>
    Public Sub dxf_belastungen_speichern(ByVal datei_sichern)
        If Form3.Label67.Text = "Red" Then wert_color = 1
        If Form3.Label67.Text = "Yellow" Then wert_color = 2
        If Form3.Label67.Text = "Green" Then wert_color = 3
        If Form3.Label67.Text = "Light Blue" Then wert_color = 4
        If Form3.Label67.Text = "Blue" Then wert_color = 5
        If Form3.Label67.Text = "Cyan" Then wert_color = 6
        If Form3.Label67.Text = "Black" Then wert_color = 7
        If Form3.Label67.Text = "Gray" Then wert_color = 8
        If Form3.Label67.Text = "White" Then wert_color = 9
        If Form3.Label67.Text = "Rot" Then wert_color = 1
        If Form3.Label67.Text = "Gelb" Then wert_color = 2
        If Form3.Label67.Text = "Grün" Then wert_color = 3
        If Form3.Label67.Text = "Hellblau" Then wert_color = 4
        If Form3.Label67.Text = "Blau" Then wert_color = 5
        If Form3.Label67.Text = "Cyan" Then wert_color = 6
        If Form3.Label67.Text = "Schwarz" Then wert_color = 7
        If Form3.Label67.Text = "Grau" Then wert_color = 8
        If Form3.Label67.Text = "Weiss" Then wert_color = 9

        Dim z1 As Integer
        Dim k As Integer
        Dim s As Integer
        Dim sx1, sy1, sx2, sy2 As Single
        Dim sx3, sy3, sx4, sy4 As Single
        Dim ele1 As Integer = 1
        Dim ele2 As Integer = 2
        Dim ele3 As Integer = 3
        Dim ele4 As Integer = 4

        ' Here the corner choice looks at group 1 for every element, whereas the mesh routine
        ' checks column 2 of each element's own group.
        If GroupTypes(1, 2) > 4 And GroupTypes(1, 3) < 70 Then 'hier die Schnittpunkt der Kanten im Winkel von 45 Grad
            ele1 = 1
            ele2 = 3
            ele3 = 5
            ele4 = 7
        End If
        Dim f1 As String
        ' Surface loads: the first value of each record is an element number, and the element is
        ' crossed by its two diagonals, corner 1 to 3 and corner 2 to 4. A type 3 case with
        ' GroupTypes(1, 3) of 70 or more falls into the Else branch and draws nothing, and so does
        ' any load type other than 1.
        If LoadCaseInfo(ilast, 2) = 3 And GroupTypes(1, 3) < 70 Then 'hier erfolgt die Ausgabe der Linienlast / Kantenlast
            For z1 = 1 To LoadCaseInfo(ilast, 1)

                k = LoadValues(z1, 1, ilast)
                s = LoadValues(z1, 1, ilast)

                Dim x1, x2, x3, x4 As Integer
                x1 = ElementNodes(k, ele1)

                x2 = ElementNodes(k, ele2)
                x3 = ElementNodes(k, ele3)
                x4 = ElementNodes(k, ele4)
                sx1 = NodeCoordinates(x1, 1)
                sy1 = NodeCoordinates(x1, 2)
                sx2 = NodeCoordinates(x2, 1)
                sy2 = NodeCoordinates(x2, 2)
                sx3 = NodeCoordinates(x3, 1)
                sy3 = NodeCoordinates(x3, 2)
                sx4 = NodeCoordinates(x4, 1)
                sy4 = NodeCoordinates(x4, 2)

                dxf_linie_speichern(sx1, sy1, sx3, sy3, 17, 1, datei_sichern)
                dxf_linie_speichern(sx2, sy2, sx4, sy4, 17, 1, datei_sichern)

            Next z1

        Else
            Dim einh As String
            einh = "N"
            If Form3.ComboBox12.Text = "kN/m*m und m" Then einh = "kN"
            If Form3.ComboBox12.Text = "keine Einheiten" Then einh = ""
            If Form3.ComboBox12.Text = "no Unit" Then einh = ""

            ' Point loads: the first value is the node, the second the direction with its sign
            ' dropped by Abs, and the third the magnitude. Direction 3 gets a diamond, and
            ' directions 1 and 2 get arrows.
            If LoadCaseInfo(ilast, 2) = 1 Then 'hier werden die Einzellasten ausgegeben
                For z1 = 1 To LoadCaseInfo(ilast, 1)

                    k = LoadValues(z1, 1, ilast)

                    Dim x1 As Integer
                    x1 = Math.Abs(LoadValues(z1, 2, ilast))
                    sx1 = NodeCoordinates(k, 1)
                    sy1 = NodeCoordinates(k, 2)

                    If GroupTypes(1, 1) = 3 And GroupTypes(1, 3) < 70 Then
                        If x1 = 1 Then x1 = 3 Else If x1 = 2 Then x1 = 1 Else If x1 = 3 Then x1 = 2 'hier werden die Komponenten im Vergleich zu den Schnitten im Winkel um 45 Grad gedreht
                    End If
                    ' Diamond with its corners 4 × zoomfaktor from the node. With zoomfaktor 0.02
                    ' that is 0.08 drawing units.
                    If x1 = 3 Then

                        Dim x11, x22, x33, x44 As Single
                        Dim y11, y22, y33, y44 As Single
                        x11 = sx1 - 4 * zoomfaktor
                        y11 = sy1
                        x22 = sx1
                        y22 = sy1 + 4 * zoomfaktor
                        x33 = sx1 + 4 * zoomfaktor
                        y33 = sy1
                        x44 = sx1
                        y44 = sy1 - 4 * zoomfaktor
                        dxf_linie_speichern(x11, y11, x22, y22, 17, 1, datei_sichern)
                        dxf_linie_speichern(x22, y22, x33, y33, 17, 1, datei_sichern)
                        dxf_linie_speichern(x33, y33, x44, y44, 17, 1, datei_sichern)
                        dxf_linie_speichern(x44, y44, x11, y11, 17, 1, datei_sichern)
                        f1 = String.Format(" {0:0.00}", LoadValues(z1, 3, ilast))
                        f1 = f1 + einh
                        dxf_text_speichern(sx1, sy1, 0.5, 0, f1, 17, datei_sichern)

                    End If
                    'In x-Richtung
                    If x1 = 1 Then

                        ' Negative x load: the shaft runs from the node to +20 × zoomfaktor, and
                        ' the arrowhead's tip sits at the node with its base at +6 and half-width
                        ' 3, so the arrow points toward −x. For example, with zoomfaktor 0.1 and
                        ' the node at (0,0), the shaft ends at (2,0), the base spans (0.6,−0.3) to
                        ' (0.6,0.3), and the label sits at (2,0).
                        If LoadValues(z1, 3, ilast) < 0 Then
                            'erste Linie:
                            dxf_linie_speichern(sx1, sy1, sx1 + 20 * zoomfaktor, sy1, 17, 1, datei_sichern)
                            Dim x11 As Single
                            Dim y11, y22 As Single
                            x11 = sx1 + 6 * zoomfaktor
                            y11 = sy1 - 3 * zoomfaktor
                            y22 = sy1 + 3 * zoomfaktor
                            dxf_linie_speichern(x11, y11, x11, y22, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x11, y11, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x11, y22, 17, 1, datei_sichern)
                            f1 = String.Format(" {0:0.00}", LoadValues(z1, 3, ilast))
                            f1 = f1 + einh
                            dxf_text_speichern(sx1 + 20 * zoomfaktor, sy1, 0.5, 0, f1, 17, datei_sichern)
                        End If
                        ' Positive x load: the mirror image, pointing toward +x, with the label 5
                        ' × zoomfaktor right of the node. A value of exactly 0 matches neither
                        ' test and draws nothing.
                        If LoadValues(z1, 3, ilast) > 0 Then
                            'erste Linie:
                            dxf_linie_speichern(sx1, sy1, sx1 - 20 * zoomfaktor, sy1, 17, 1, datei_sichern)
                            Dim x11 As Single
                            Dim y11, y22 As Single
                            x11 = sx1 - 6 * zoomfaktor
                            y11 = sy1 - 3 * zoomfaktor
                            y22 = sy1 + 3 * zoomfaktor
                            dxf_linie_speichern(x11, y11, x11, y22, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x11, y11, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x11, y22, 17, 1, datei_sichern)
                            f1 = String.Format(" {0:0.00}", LoadValues(z1, 3, ilast))
                            f1 = f1 + einh
                            dxf_text_speichern(sx1 + 5 * zoomfaktor, sy1, 0.5, 0, f1, 17, datei_sichern)
                        End If
                    End If
                    'In y-Richtung
                    If x1 = 2 Then

                        ' The y direction repeats the x pattern turned by 90 degrees. A negative
                        ' value has its shaft above the node and its label at the top end. A
                        ' positive value has its shaft below and its label 25 × zoomfaktor below
                        ' the node.
                        If LoadValues(z1, 3, ilast) < 0 Then
                            'erste Linie:
                            dxf_linie_speichern(sx1, sy1, sx1, sy1 + 20 * zoomfaktor, 17, 1, datei_sichern)
                            Dim x11, x22 As Single
                            Dim y11 As Single
                            y11 = sy1 + 6 * zoomfaktor
                            x11 = sx1 - 3 * zoomfaktor
                            x22 = sx1 + 3 * zoomfaktor
                            dxf_linie_speichern(x11, y11, x22, y11, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x11, y11, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x22, y11, 17, 1, datei_sichern)
                            f1 = String.Format(" {0:0.00}", LoadValues(z1, 3, ilast))
                            f1 = f1 + einh
                            dxf_text_speichern(sx1, sy1 + 20 * zoomfaktor, 0.5, 0, f1, 17, datei_sichern)
                        End If
                        If LoadValues(z1, 3, ilast) > 0 Then
                            'erste Linie:
                            dxf_linie_speichern(sx1, sy1, sx1, sy1 - 20 * zoomfaktor, 17, 1, datei_sichern)
                            Dim x11, x22 As Single
                            Dim y11 As Single
                            y11 = sy1 - 6 * zoomfaktor
                            x11 = sx1 - 3 * zoomfaktor
                            x22 = sx1 + 3 * zoomfaktor
                            dxf_linie_speichern(x11, y11, x22, y11, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x11, y11, 17, 1, datei_sichern)
                            dxf_linie_speichern(sx1, sy1, x22, y11, 17, 1, datei_sichern)
                            f1 = String.Format(" {0:0.00}", LoadValues(z1, 3, ilast))
                            f1 = f1 + einh
                            dxf_text_speichern(sx1, sy1 - 25 * zoomfaktor, 0.5, 0, f1, 17, datei_sichern)
                        End If
                    End If
                Next z1


            End If
        End If

    End Sub
    ''' <summary>
    ''' Draws one symbol per support record, which holds the node and the fixed direction, on layer
    ''' 16 in the colour from Label66. An unknown label text keeps the previous wert_color.
    ''' </summary>
    Public Sub dxf_randbedingungen_speichern(ByVal datei_sichern)

        If Form3.Label66.Text = "Red" Then wert_color = 1
        If Form3.Label66.Text = "Yellow" Then wert_color = 2
        If Form3.Label66.Text = "Green" Then wert_color = 3
        If Form3.Label66.Text = "Light Blue" Then wert_color = 4
        If Form3.Label66.Text = "Blue" Then wert_color = 5
        If Form3.Label66.Text = "Cyan" Then wert_color = 6
        If Form3.Label66.Text = "Black" Then wert_color = 7
        If Form3.Label66.Text = "Gray" Then wert_color = 8
        If Form3.Label66.Text = "White" Then wert_color = 9
        If Form3.Label66.Text = "Rot" Then wert_color = 1
        If Form3.Label66.Text = "Gelb" Then wert_color = 2
        If Form3.Label66.Text = "Grün" Then wert_color = 3
        If Form3.Label66.Text = "Hellblau" Then wert_color = 4
        If Form3.Label66.Text = "Blau" Then wert_color = 5
        If Form3.Label66.Text = "Cyan" Then wert_color = 6
        If Form3.Label66.Text = "Schwarz" Then wert_color = 7
        If Form3.Label66.Text = "Grau" Then wert_color = 8
        If Form3.Label66.Text = "Weiss" Then wert_color = 9
        ' This only presets layer_name. Each dxf_linie_speichern call sets it again from its own
        ' layer argument.
        dxf_layerbezeichnung(16)
        Dim k As Integer
        Dim x1, y1 As Single
        Dim x2, y2 As Single
        Dim s As Integer

        For iT9 = 1 To nrand

            k = SupportValues(iT9, 1)
            s = SupportValues(iT9, 2)

            x1 = NodeCoordinates(k, 1)

            y1 = NodeCoordinates(k, 2)
            If GroupTypes(1, 1) = 3 And GroupTypes(1, 3) < 70 Then
                If s = 1 Then s = 3 Else If s = 2 Then s = 1 Else If s = 3 Then s = 2 'hier werden die Komponenten im Vergleich zu den Schnitten im Winkel um 45 Grad gedreht
            End If
            ' Direction 3 gets the same diamond as a point load, 4 × zoomfaktor from the node.
            If s = 3 Then
                Dim x11, x22, x33, x44 As Single
                Dim y11, y22, y33, y44 As Single
                x11 = x1 - 4 * zoomfaktor
                y11 = y1
                x22 = x1
                y22 = y1 + 4 * zoomfaktor
                x33 = x1 + 4 * zoomfaktor
                y33 = y1
                x44 = x1
                y44 = y1 - 4 * zoomfaktor
                dxf_linie_speichern(x11, y11, x22, y22, 16, 1, datei_sichern)
                dxf_linie_speichern(x22, y22, x33, y33, 16, 1, datei_sichern)
                dxf_linie_speichern(x33, y33, x44, y44, 16, 1, datei_sichern)
                dxf_linie_speichern(x44, y44, x11, y11, 16, 1, datei_sichern)

            End If
            'In x-Richtung
            If s = 1 Then
                dxf_linie_speichern(x1, y1, x1 + 5 * zoomfaktor * 3, y1, 16, 1, datei_sichern)
                x2 = x1 + 5 * zoomfaktor * 3
                dxf_linie_speichern(x2, y1 - 1.5 * zoomfaktor * 3, x2, y1 + 1.5 * zoomfaktor * 3, 16, 1, datei_sichern)
                dxf_linie_speichern(x2, y1 - 1.5 * zoomfaktor * 3, x2 - 1 * zoomfaktor * 3, y1, 16, 1, datei_sichern)
                dxf_linie_speichern(x2, y1 + 1.5 * zoomfaktor * 3, x2 - 1 * zoomfaktor * 3, y1, 16, 1, datei_sichern)
            End If
            'In y-Richtung
            If s = 2 Then
                dxf_linie_speichern(x1, y1, x1, y1 + 5 * zoomfaktor * 3, 16, 1, datei_sichern)
                y2 = y1 + 5 * zoomfaktor * 3
                dxf_linie_speichern(x1 - 1.5 * zoomfaktor * 3, y2, x1 + 1.5 * zoomfaktor * 3, y2, 16, 1, datei_sichern)
                dxf_linie_speichern(x1 - 1.5 * zoomfaktor * 3, y2, x1, y1 + 4 * zoomfaktor * 3, 16, 1, datei_sichern)
                dxf_linie_speichern(x1 + 1.5 * zoomfaktor * 3, y2, x1, y1 + 4 * zoomfaktor * 3, 16, 1, datei_sichern)

            End If
        Next iT9



    End Sub
    ''' <summary>
    ''' Draws every element as four lines on layer 1 in the colour from Label64, then sets
    ''' zoomfaktor from the node extents in the same way as dxf_speichern_netz2.
    ''' </summary>
    Public Sub dxf_speichern_netz(ByVal datei_sichern)
        Dim k As Integer
        Dim x1, x2, x3, x4 As Integer
        Dim sx1, sy1, sx2, sy2, sx3, sy3, sx4, sy4 As Single
        Dim xmax_neu, ymax_neu, ymin_neu, xmin_neu As Single
        xmin_neu = 10000000
        xmax_neu = -xmin_neu
        ymin_neu = 10000000
        ymax_neu = -xmin_neu

        If Form3.Label64.Text = "Red" Then wert_color = 1
        If Form3.Label64.Text = "Yellow" Then wert_color = 2
        If Form3.Label64.Text = "Green" Then wert_color = 3
        If Form3.Label64.Text = "Light Blue" Then wert_color = 4
        If Form3.Label64.Text = "Blue" Then wert_color = 5
        If Form3.Label64.Text = "Cyan" Then wert_color = 6
        If Form3.Label64.Text = "Black" Then wert_color = 7
        If Form3.Label64.Text = "Gray" Then wert_color = 8
        If Form3.Label64.Text = "White" Then wert_color = 9
        If Form3.Label64.Text = "Rot" Then wert_color = 1
        If Form3.Label64.Text = "Gelb" Then wert_color = 2
        If Form3.Label64.Text = "Grün" Then wert_color = 3
        If Form3.Label64.Text = "Hellblau" Then wert_color = 4
        If Form3.Label64.Text = "Blau" Then wert_color = 5
        If Form3.Label64.Text = "Cyan" Then wert_color = 6
        If Form3.Label64.Text = "Schwarz" Then wert_color = 7
        If Form3.Label64.Text = "Grau" Then wert_color = 8
        If Form3.Label64.Text = "Weiss" Then wert_color = 9


        For k = 1 To ElementCapacity
            GroupNumber = ElementGroups(k)
            wert = 8
            x1 = ElementNodes(k, 1)
            x2 = ElementNodes(k, 2)
            x3 = ElementNodes(k, 3)
            x4 = ElementNodes(k, 4)
            ' When GroupTypes(1, 3) is below 20, x3 = x2 and x4 = x1, so the outline 1-2, 2-3,
            ' 3-4, 4-1 collapses onto the segment between nodes 1 and 2.
            If GroupTypes(GroupNumber, 2) > 4 And GroupTypes(1, 3) < 70 Then '9-knoten Element
                x1 = ElementNodes(k, 1)
                x2 = ElementNodes(k, 3)
                x3 = ElementNodes(k, 5)
                x4 = ElementNodes(k, 7)
            End If
            If GroupTypes(1, 3) < 20 Then
                x3 = x2
                x4 = x1
            End If

            sx1 = NodeCoordinates(x1, 1)
            sy1 = NodeCoordinates(x1, 2)
            sx2 = NodeCoordinates(x2, 1)
            sy2 = NodeCoordinates(x2, 2)
            sx3 = NodeCoordinates(x3, 1)
            sy3 = NodeCoordinates(x3, 2)
            sx4 = NodeCoordinates(x4, 1)
            sy4 = NodeCoordinates(x4, 2)
            Dim x_elem_mitte, y_elem_mitte As Single
            x_elem_mitte = (sx1 + sx2 + sx3 + sx4) / 4
            y_elem_mitte = (sy1 + sy2 + sy3 + sy4) / 4

            dxf_linie_speichern(sx1, sy1, sx2, sy2, 1, 1, datei_sichern)
            dxf_linie_speichern(sx2, sy2, sx3, sy3, 1, 1, datei_sichern)
            dxf_linie_speichern(sx3, sy3, sx4, sy4, 1, 1, datei_sichern)
            dxf_linie_speichern(sx4, sy4, sx1, sy1, 1, 1, datei_sichern)

        Next k
        ' The sentinels ±10000000 are replaced by the first node. ymax_neu starts at −xmin_neu,
        ' which is still 10000000 at that point.
        For ipp = 1 To neck
            If xmax_neu < NodeCoordinates(ipp, 1) Then xmax_neu = NodeCoordinates(ipp, 1)
            If xmin_neu > NodeCoordinates(ipp, 1) Then xmin_neu = NodeCoordinates(ipp, 1)

            If ymax_neu < NodeCoordinates(ipp, 2) Then ymax_neu = NodeCoordinates(ipp, 2)
            If ymin_neu > NodeCoordinates(ipp, 2) Then ymin_neu = NodeCoordinates(ipp, 2)

        Next ipp
        ' The test compares the largest x with the largest y, not the widths. For example, x from
        ' 0 to 11 and y from 0 to 5 give 11 > 5, so 11 / 100 = 0.11, and after division by 5.5,
        ' zoomfaktor = 0.02.
        If xmax_neu > ymax_neu Then zoomfaktor = Math.Abs((xmax_neu - xmin_neu) / 100) Else zoomfaktor = Math.Abs((ymax_neu - ymin_neu) / 100)
        zoomfaktor = zoomfaktor / 5.5
    End Sub

    ''' <summary>
    ''' Computes only zoomfaktor, with the same rule as dxf_speichern_netz, for runs that do not
    ''' draw the mesh.
    ''' </summary>
    Public Sub dxf_speichern_netz2(ByVal datei_sichern)
        Dim xmax_neu, ymax_neu, ymin_neu, xmin_neu As Single
        xmin_neu = 10000000
        xmax_neu = -xmin_neu
        ymin_neu = 10000000
        ymax_neu = -xmin_neu

        For ipp = 1 To neck
            If xmax_neu < NodeCoordinates(ipp, 1) Then xmax_neu = NodeCoordinates(ipp, 1)
            If xmin_neu > NodeCoordinates(ipp, 1) Then xmin_neu = NodeCoordinates(ipp, 1)
            If ymax_neu < NodeCoordinates(ipp, 2) Then ymax_neu = NodeCoordinates(ipp, 2)
            If ymin_neu > NodeCoordinates(ipp, 2) Then ymin_neu = NodeCoordinates(ipp, 2)
        Next ipp
        If xmax_neu > ymax_neu Then zoomfaktor = Math.Abs((xmax_neu - xmin_neu) / 100) Else zoomfaktor = Math.Abs((ymax_neu - ymin_neu) / 100)
        zoomfaktor = zoomfaktor / 5.5
    End Sub

    ''' <summary>
    ''' Draws each EdgeLines pair of nodes as one line on layer 18. Because of On Error, a runtime
    ''' error such as a node number outside NodeCoordinates ends the routine silently, and the lines
    ''' written so far stay in the file.
    ''' </summary>
    Public Sub kantenmodell_dxf(ByVal datei_sichern)
        On Error GoTo L0

        If Form3.Label65.Text = "Red" Then wert_color = 1
        If Form3.Label65.Text = "Yellow" Then wert_color = 2
        If Form3.Label65.Text = "Green" Then wert_color = 3
        If Form3.Label65.Text = "Light Blue" Then wert_color = 4
        If Form3.Label65.Text = "Blue" Then wert_color = 5
        If Form3.Label65.Text = "Cyan" Then wert_color = 6
        If Form3.Label65.Text = "Black" Then wert_color = 7
        If Form3.Label65.Text = "Gray" Then wert_color = 8
        If Form3.Label65.Text = "White" Then wert_color = 9
        If Form3.Label65.Text = "Rot" Then wert_color = 1
        If Form3.Label65.Text = "Gelb" Then wert_color = 2
        If Form3.Label65.Text = "Grün" Then wert_color = 3
        If Form3.Label65.Text = "Hellblau" Then wert_color = 4
        If Form3.Label65.Text = "Blau" Then wert_color = 5
        If Form3.Label65.Text = "Cyan" Then wert_color = 6
        If Form3.Label65.Text = "Schwarz" Then wert_color = 7
        If Form3.Label65.Text = "Grau" Then wert_color = 8
        If Form3.Label65.Text = "Weiss" Then wert_color = 9
        ' Callers that draw value labels set wert = 100 to get the Label68 colour. The reset right
        ' below makes the next call use Label65 again.
        If wert = 100 Then
            If Form3.Label68.Text = "Red" Then wert_color = 1
            If Form3.Label68.Text = "Yellow" Then wert_color = 2
            If Form3.Label68.Text = "Green" Then wert_color = 3
            If Form3.Label68.Text = "Light Blue" Then wert_color = 4
            If Form3.Label68.Text = "Blue" Then wert_color = 5
            If Form3.Label68.Text = "Cyan" Then wert_color = 6
            If Form3.Label68.Text = "Black" Then wert_color = 7
            If Form3.Label68.Text = "Gray" Then wert_color = 8
            If Form3.Label68.Text = "White" Then wert_color = 9
            If Form3.Label68.Text = "Rot" Then wert_color = 1
            If Form3.Label68.Text = "Gelb" Then wert_color = 2
            If Form3.Label68.Text = "Grün" Then wert_color = 3
            If Form3.Label68.Text = "Hellblau" Then wert_color = 4
            If Form3.Label68.Text = "Blau" Then wert_color = 5
            If Form3.Label68.Text = "Cyan" Then wert_color = 6
            If Form3.Label68.Text = "Schwarz" Then wert_color = 7
            If Form3.Label68.Text = "Grau" Then wert_color = 8
            If Form3.Label68.Text = "Weiss" Then wert_color = 9
        End If
        wert = 0
        Dim sx1, sy1, sx2, sy2 As Single
        Dim x1, x2 As Integer
        For ikka = 1 To nelka
            x1 = EdgeLines(ikka, 1)
            x2 = EdgeLines(ikka, 2)
            sx1 = NodeCoordinates(x1, 1)
            sy1 = NodeCoordinates(x1, 2)
            sx2 = NodeCoordinates(x2, 1)
            sy2 = NodeCoordinates(x2, 2)
            dxf_linie_speichern(sx1, sy1, sx2, sy2, 18, 1, datei_sichern)

        Next ikka
L0:
    End Sub

    ''' <summary>
    ''' Writes one LINE entity: group code 8 carries the layer name, 10/20 the start point, 11/21
    ''' the end point and 62 the colour. Callers therefore set wert_color before calling. The
    ''' linientyp argument is not written.
    ''' </summary>
    Public Sub dxf_linie_speichern(ByVal x1, ByVal y1, ByVal x2, ByVal y2, ByVal layer, ByVal linientyp, ByVal datei_sichern)
        datei_sichern.writeline("0")
        datei_sichern.writeline("LINE")
        datei_sichern.writeline("8")
        dxf_layerbezeichnung(layer)
        datei_sichern.writeline(layer_name)
        datei_sichern.writeline("10")
        Dim f1 As String
        ' Coordinates get five decimals and a leading blank. Under a German culture, for example,
        ' 1.5 first becomes " 1,50000" and then " 1.50000" after the comma is replaced.
        f1 = String.Format(" {0:0.00000}", x1)
        Dim ll1 As Integer
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        datei_sichern.writeline("20")
        f1 = String.Format(" {0:0.00000}", y1)
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        datei_sichern.writeline("11")
        f1 = String.Format(" {0:0.00000}", x2)
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        datei_sichern.writeline("21")
        f1 = String.Format(" {0:0.00000}", y2)
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        datei_sichern.writeline("62")
        ' Str adds a leading blank, so colour 3 is written as " 3".
        datei_sichern.writeline(Str(wert_color))
    End Sub

    Public Sub dxf_speichern_biegebemessung(ByVal i, ByVal datei_sichern)
        GroupNumber = ElementGroups(i)
        Dim ele1, ele2, ele3, ele4 As Integer
        ele1 = ElementNodes(i, 1)
        ele2 = ElementNodes(i, 2)
        ele3 = ElementNodes(i, 3)
        ele4 = ElementNodes(i, 4)
        If GroupTypes(GroupNumber, 2) > 4 Then '9-knoten Element
            ele1 = ElementNodes(i, 1)
            ele2 = ElementNodes(i, 3)
            ele3 = ElementNodes(i, 5)
            ele4 = ElementNodes(i, 7)
        End If

        Dim sx1, sy1, sx2, sy2, sx3, sy3, sx4, sy4 As Single
        sx1 = NodeCoordinates(ele1, 1)
        sy1 = NodeCoordinates(ele1, 2)
        sx2 = NodeCoordinates(ele2, 1)
        sy2 = NodeCoordinates(ele2, 2)
        sx3 = NodeCoordinates(ele3, 1)
        sy3 = NodeCoordinates(ele3, 2)
        sx4 = NodeCoordinates(ele4, 1)
        sy4 = NodeCoordinates(ele4, 2)
        Dim x_elem_mitte, y_elem_mitte As Single
        x_elem_mitte = (sx1 + sx2 + sx3 + sx4) / 4
        y_elem_mitte = (sy1 + sy2 + sy3 + sy4) / 4
        Dim sw1 As Integer
        sw1 = 10
        If sw1 = 0 Then Exit Sub
        Dim txh As Single
        txh = 0.1
        Dim wi As Single = 0.0#
        element = i
        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 2, 1, datei_sichern)
        Dim st As String
        ' Str's leading blank counts toward the five characters, so 12.3456 becomes " 12.3".
        st = Left(Str(my_min(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 2, datei_sichern)
        st = Left(Str(mx_min(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 2, datei_sichern)
        Dim sw2 As Integer
        sw2 = 10
        If sw2 = 0 Then Exit Sub
        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 3, 1, datei_sichern)
        st = Left(Str(my_max(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 3, datei_sichern)
        st = Left(Str(mx_max(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 3, datei_sichern)

        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 4, 1, datei_sichern)
        st = Left(Str(mxy_min(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 4, datei_sichern)
        st = Left(Str(mxy_max(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 4, datei_sichern)

        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 5, 1, datei_sichern)
        st = Left(Str(SteelBottomY(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 5, datei_sichern)
        st = Left(Str(SteelBottomX(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 5, datei_sichern)

        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 6, 1, datei_sichern)
        st = Left(Str(SteelTopY(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 6, datei_sichern)
        st = Left(Str(SteelTopX(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 6, datei_sichern)
    End Sub


    ''' <summary>
    ''' Writes the same line-and-two-labels pattern as dxf_speichern_biegebemessung on layers 7 to
    ''' 9: shear minima, shear maxima, and a shear design label. TauSp, schubbereich and AscArea are
    ''' not indexed by element, so they show whatever was last stored in them.
    ''' </summary>
    Public Sub dxf_schubbemessung(ByVal i, ByVal datei_sichern)



        GroupNumber = ElementGroups(i)
        Dim ele1, ele2, ele3, ele4 As Integer
        ele1 = ElementNodes(i, 1)
        ele2 = ElementNodes(i, 2)
        ele3 = ElementNodes(i, 3)
        ele4 = ElementNodes(i, 4)
        If GroupTypes(GroupNumber, 2) > 4 Then '9-knoten Element
            ele1 = ElementNodes(i, 1)
            ele2 = ElementNodes(i, 3)
            ele3 = ElementNodes(i, 5)
            ele4 = ElementNodes(i, 7)
        End If

        Dim sx1, sy1, sx2, sy2, sx3, sy3, sx4, sy4 As Single
        sx1 = NodeCoordinates(ele1, 1)
        sy1 = NodeCoordinates(ele1, 2)
        sx2 = NodeCoordinates(ele2, 1)
        sy2 = NodeCoordinates(ele2, 2)
        sx3 = NodeCoordinates(ele3, 1)
        sy3 = NodeCoordinates(ele3, 2)
        sx4 = NodeCoordinates(ele4, 1)
        sy4 = NodeCoordinates(ele4, 2)
        Dim x_elem_mitte, y_elem_mitte As Single
        x_elem_mitte = (sx1 + sx2 + sx3 + sx4) / 4
        y_elem_mitte = (sy1 + sy2 + sy3 + sy4) / 4
        Dim sw1 As Integer
        sw1 = 10
        If sw1 = 0 Then Exit Sub
        Dim txh As Single
        txh = 0.1
        Dim wi As Single = 0.0#
        element = i

        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 7, 1, datei_sichern)
        Dim st As String
        st = Left(Str(fyz_min(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 7, datei_sichern)
        st = Left(Str(fxz_min(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 7, datei_sichern)

        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 8, 1, datei_sichern)

        st = Left(Str(fyz_max(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 8, datei_sichern)
        st = Left(Str(fxz_max(element)), 5)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 8, datei_sichern)

        dxf_linie_speichern(x_elem_mitte - 0.1, y_elem_mitte, x_elem_mitte + 0.1, y_elem_mitte, 9, 1, datei_sichern)
        ' For example, TauSp 0.45 and schubbereich 2 give " .45/2", because Str drops the leading
        ' zero and adds a blank.
        If schubbereich = 0.0# Then st = Left(Str(TauSp), 5) + "/0"
        If schubbereich = 1.0# Then st = Left(Str(TauSp), 5) + "/1"
        If schubbereich = 2.0# Then st = Left(Str(TauSp), 5) + "/2"
        If schubbereich = 3.0# Then st = Left(Str(TauSp), 5) + "/3"
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte + 0.06, txh, wi, st, 9, datei_sichern)
        st = Left(Str(AscArea), 4)
        dxf_text_speichern(x_elem_mitte - 0.1, y_elem_mitte - 0.12, txh, wi, st, 9, datei_sichern)


    End Sub

    ''' <summary>
    ''' Sets the module-wide layer_name: German by default, English when language is 1. A number not
    ''' listed leaves layer_name unchanged.
    ''' </summary>
    Public Sub dxf_layerbezeichnung(ByVal layer As Integer)
        Select Case layer
            Case 1
                layer_name = "FEM Modell"
                If language = 1 Then layer_name = "FEM Model"
            Case 2
                layer_name = "MIN my mx"
            Case 3
                layer_name = "MAX my mx"
            Case 4
                layer_name = "MIN mxy MAX mxy"
            Case 5
                layer_name = "As_unten Asy Asx" 'hier die As_unten in y -Richtung und in x-Richtung
            Case 6
                layer_name = "As_oben Asy Asx" 'hier die As_oben in y -Richtung und in x-Richtung
            Case 7
                layer_name = "MIN qy qx"
            Case 8
                layer_name = "MAX qy qx"
            Case 9
                layer_name = "Schubbemessung"
            Case 10
                layer_name = "Auflagerkräfte g min max"
            Case 11
                layer_name = "Knoten"
                If language = 1 Then layer_name = "Nodes"
            Case 12
                layer_name = "Elemente"
                If language = 1 Then layer_name = "Elements"
            Case 13
                layer_name = "Lagermomente g min max"
            Case 14
                layer_name = "Verformung"
                If language = 1 Then layer_name = "Displacements"
            Case 15
                layer_name = "Knotenspannung"
                If language = 1 Then layer_name = "Nodal Stress"
            Case 16
                layer_name = "Randbedingungen"
                If language = 1 Then layer_name = "Boundary Conditions"
            Case 17
                ' For example, ilast 2 with load type 1 gives "Lastfall  2 Knotenbelastung" with
                ' two blanks, because Str puts a blank in front of the number.
                If LoadCaseInfo(ilast, 2) = 1 Then  '1=Knotenlasten
                    layer_name = "Lastfall " + Str(ilast) + " Knotenbelastung"
                    If language = 1 Then layer_name = "Load Case " + Str(ilast) + " Point Load"
                Else
                    If LoadCaseInfo(ilast, 2) = 3 Then
                        layer_name = "Lastfall " + Str(ilast) + " Flächenbelastung"
                        If language = 1 Then layer_name = "Load Case " + Str(ilast) + " Surface Load"
                    Else
                        layer_name = "Lastfall " + Str(ilast)
                        If language = 1 Then layer_name = "Load Case " + Str(ilast)
                    End If
                End If
            Case 18
                layer_name = "Kantenmodell"
                If language = 1 Then layer_name = "Edge Model"
            Case 19
                layer_name = "Elementgruppen"
                If language = 1 Then layer_name = "Element Groups"
            Case 20
                layer_name = "Knotenspannung mit Knotenwerten"
                If language = 1 Then layer_name = "Nodal Stresses with Values"
            Case 21
                layer_name = "Verformung mit Knotenwerten"
                If language = 1 Then layer_name = "Displacements with Values"
            ' Layers 22 to 24 are reached as 21 + direction by the reaction-force labels in
            ' dxf_erstellen.
            Case 22
                layer_name = "Auflagerkraefte in X-Richtung"
                If language = 1 Then layer_name = "Reaction Forces in X-Direction"
            Case 23
                layer_name = "Auflagerkraefte in Y-Richtung"
                If language = 1 Then layer_name = "Reaction Forces in Y-Direction"
            Case 24
                layer_name = "Auflagerkraefte in Z-Richtung"
                If language = 1 Then layer_name = "Reaction Forces in Z-Direction"
        End Select
    End Sub
    ''' <summary>
    ''' Ends the ENTITIES section opened by dxf_kopf_speichern and marks the end of the file. Close
    ''' flushes and releases the writer, so nothing can be written after this call.
    ''' </summary>
    Public Sub dxf_schliessen(ByVal datei_sichern)
        ' So nun noch der Ende-Bereich:

        datei_sichern.WriteLine("0")
        ' Die Entitäten sind zu Ende...
        datei_sichern.WriteLine("ENDSEC")

        ' ...genauso wie die Datei
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("EOF")

        ' nun noch die Datei schliessen...
        datei_sichern.close()
    End Sub
    ''' <summary>
    ''' Writes one TEXT entity: group codes 10/20 give the insertion point, 40 the height, 1 the
    ''' string and 50 the rotation. The groesse1 argument is replaced by textgroesse. No colour
    ''' group is written, so wert_color does not affect text.
    ''' </summary>
    Public Sub dxf_text_speichern(ByVal x1, ByVal y1, ByVal groesse1, ByVal text_winkel, ByVal text1, ByVal layer1, ByVal datei_sichern)
        ' Because of On Error, any failure ends the routine silently, possibly after only part of
        ' the entity's lines have been written.
        On Error GoTo L0
        dxf_layerbezeichnung(layer1)
        ' For example, textgroesse 5 and zoomfaktor 0.02 give a height of 0.1. A zero textgroesse
        ' is set to 5 in the module-wide variable and keeps that value for later calls.
        If textgroesse = 0 Then textgroesse = 5
        groesse1 = textgroesse
        Dim wo1 As Single
        wo1 = 0.0
        Dim f1 As String
        Dim ll1 As Integer

        ' nun die Eintraege in DXF schreiben:
        If wo1 > 0.0# Then
            datei_sichern.writeline("0")
            datei_sichern.writeline("BLOCK")
        End If
        datei_sichern.writeline("0")
        datei_sichern.writeline("TEXT")
        datei_sichern.writeline("8")
        datei_sichern.writeline(layer_name)
        datei_sichern.writeline("10")
        f1 = String.Format(" {0:0.00000}", x1)
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        datei_sichern.writeline("20")
        f1 = String.Format(" {0:0.00000}", y1)
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        datei_sichern.writeline("40")
        f1 = String.Format(" {0:0.00000}", groesse1 * zoomfaktor)
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        datei_sichern.writeline("1")
        datei_sichern.writeline(text1)
        datei_sichern.writeline("50")
        ' The angle is taken in radians and converted to degrees using 3.14159. Every caller here
        ' passes 0, which is written as " 0.00000".
        f1 = String.Format(" {0:0.00000}", text_winkel * 180 / 3.14159)
        ll1 = Len(f1)
        For i = 1 To ll1
            If Mid(f1, i, 1) = "," Then Mid(f1, i, 1) = "."
        Next i
        datei_sichern.writeline(f1)
        If wo1 = 1.0# Then
            datei_sichern.writeline("0")
            datei_sichern.writeline("ENDBLK")
        End If
L0:
    End Sub
    ''' <summary>
    ''' Writes the TABLES section with a line-type table and a layer table, then opens the ENTITIES
    ''' section and leaves it open. All drawing routines append there until dxf_schliessen closes
    ''' it.
    ''' </summary>
    Public Sub dxf_kopf_speichern(ByVal datei_sichern)

        ' Als erstes mal in DXF-Dateien die Tabelle oder...


        datei_sichern.WriteLine("0")


        datei_sichern.WriteLine("SECTION")

        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("TABLES")

        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("TABLE")
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("LTYPE")
        ' Group 70 declares five line types, and five follow.
        datei_sichern.WriteLine("70")
        datei_sichern.WriteLine("5")

        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("LTYPE")
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("AUSGEZOGEN")
        datei_sichern.WriteLine("70")
        datei_sichern.WriteLine("64")
        datei_sichern.WriteLine("3")
        datei_sichern.WriteLine("Ausgezogene Linie")
        datei_sichern.WriteLine("72")
        datei_sichern.WriteLine("65")
        datei_sichern.WriteLine("73")
        datei_sichern.WriteLine("0")
        ' AUSGEZOGEN has 0 dash elements (group 73) and a total length of 0 (group 40), which
        ' describes a continuous line.
        datei_sichern.WriteLine("40")
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("0")

        datei_sichern.WriteLine("LTYPE")
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("GESTRICHELT")
        datei_sichern.WriteLine("70")
        datei_sichern.WriteLine("64")
        datei_sichern.WriteLine("3")
        datei_sichern.WriteLine("__ __ __ __ __ __ __ __ __ __ __ __ __ __ __")
        datei_sichern.WriteLine("72")
        datei_sichern.WriteLine("65")
        datei_sichern.WriteLine("73")
        ' GESTRICHELT has two elements, a 0.5 dash and a 0.25 gap (written as a negative 49
        ' value), giving the total 0.75 in group 40.
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("40")
        datei_sichern.WriteLine("0.75")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("0.5")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("-0.25")
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("LTYPE")
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("STRICHPUNKT")
        datei_sichern.WriteLine("70")
        datei_sichern.WriteLine("64")
        datei_sichern.WriteLine("3")
        datei_sichern.WriteLine("__ . __ . __ . __ . __ . __ . __ . __ . __ . __")
        datei_sichern.WriteLine("72")
        datei_sichern.WriteLine("65")
        datei_sichern.WriteLine("73")
        ' STRICHPUNKT has four elements: a 0.5 dash, a 0.25 gap, a 0-length dot and a 0.25 gap,
        ' giving a total of 1.
        datei_sichern.WriteLine("4")
        datei_sichern.WriteLine("40")
        datei_sichern.WriteLine("1")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("0.5")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("-0.25")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("-0.25")
        datei_sichern.WriteLine("0")


        datei_sichern.WriteLine("LTYPE")
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("VERDECKT")
        datei_sichern.WriteLine("70")
        datei_sichern.WriteLine("64")
        datei_sichern.WriteLine("3")
        datei_sichern.WriteLine("_ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _")
        datei_sichern.WriteLine("72")
        datei_sichern.WriteLine("65")
        datei_sichern.WriteLine("73")
        ' VERDECKT has two elements, 0.25 and 0.125, giving a total of 0.375.
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("40")
        datei_sichern.WriteLine("0.375")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("0.25")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("-0.125")
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("LTYPE")
        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("PHANTOM")
        datei_sichern.WriteLine("70")
        datei_sichern.WriteLine("64")
        datei_sichern.WriteLine("3")
        datei_sichern.WriteLine("______ _ _ _____ _ _ _____ _ _ _____ _ _ ____")
        datei_sichern.WriteLine("72")
        datei_sichern.WriteLine("65")
        datei_sichern.WriteLine("73")
        ' PHANTOM has six elements: 1.25 + 0.25 + 0.25 + 0.25 + 0.25 + 0.25 = 2.5.
        datei_sichern.WriteLine("6")
        datei_sichern.WriteLine("40")
        datei_sichern.WriteLine("2.5")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("1.25")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("-0.25")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("0.25")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("-0.25")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("0.25")
        datei_sichern.WriteLine("49")
        datei_sichern.WriteLine("-0.25")

        ' Alle Tabellen sind beendet
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("ENDTAB")

        'Als erstes in DXF-Dateien die Überschrift...
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("TABLE")

        ' ...dann Layer...

        datei_sichern.WriteLine("2")
        datei_sichern.WriteLine("LAYER")

        datei_sichern.WriteLine("70")
        datei_sichern.WriteLine("50")


        ' ...dann die einzelnen Layer mit ihren Eigenschaften

        For zeili = 1 To 5

            datei_sichern.WriteLine("0")

            datei_sichern.WriteLine("LAYER")

            datei_sichern.WriteLine("2")
            ' Mid drops the blank that Str puts in front of the number, so the layers are named
            ' "1" to "5". Each gets colour 7 and line type AUSGEZOGEN.
            datei_sichern.WriteLine(Mid(Str(zeili), 2, Len(Str(zeili))))
            datei_sichern.WriteLine("70")
            datei_sichern.WriteLine("64")
            datei_sichern.WriteLine("62")
            datei_sichern.WriteLine("7")
            datei_sichern.WriteLine("6")


            datei_sichern.WriteLine("AUSGEZOGEN")
        Next zeili

        ' Alle Tabellen sind beendet
        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("ENDTAB")


        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("ENDSEC")

        datei_sichern.WriteLine("0")
        datei_sichern.WriteLine("SECTION")


        datei_sichern.WriteLine("2")
        ' The section stays open after this line. Each LINE and TEXT writer adds to it.
        datei_sichern.WriteLine("ENTITIES")


        ' Nun also der Beginn der Entities. Hier kommen alle(!)
        ' erzeugten DXF-Objekte hinein.


    End Sub
    ''' <summary>
    ''' Loads the FEM structure file (Text1 when wert_1 is 0, TextBox15 when 1) into the model
    ''' arrays: the counts, the nodes, the groups, the elements, the edge lines, the supports and
    ''' the load cases, one record a line. Each load replaces the previous model.
    ''' </summary>
    Public Sub einladen()
        Dim datei As String
        If wert_1 = 0 Then datei = Form3.Text1.Text Else datei = Form3.TextBox15.Text
        ' The counts are cleared before the existence check. A missing file therefore leaves zero
        ' counts, while the arrays from the previous load remain as they were.
        neck = 0 : ElementCapacity = 0 : ngrup = 0 : nelka = 0 : nrand = 0 : nlast = 0
        If datei = "" OrElse Dir(datei) = "" Then
            MsgBox("FEM-Datei ist nicht vorhanden!")
            Exit Sub
        End If
        Dim sr As New System.IO.StreamReader(datei)
        Dim z() As String = zeile_zerlegen(sr)
        ' The first record holds six counts in this order: nodes, elements, groups, edge lines,
        ' supports, load cases.
        neck = Val(z(0)) : ElementCapacity = Val(z(1)) : ngrup = Val(z(2))
        nelka = Val(z(3)) : nrand = Val(z(4)) : nlast = Val(z(5))
        ReDim NodeCoordinates(neck, 3)
        ReDim NodeValues(neck, 6)
        ReDim ElementNodes(ElementCapacity, 8)
        ReDim ElementGroups(ElementCapacity)
        ' GroupTypes and EdgeLines get at least 100 rows, so GroupTypes(1, …) exists even when
        ' ngrup is 0. LoadCaseInfo has rows up to 20 only, so a file with a 21st load case stops
        ' with an index error.
        ReDim GroupTypes(Math.Max(ngrup, 100), 5)
        ReDim EdgeLines(Math.Max(nelka, 100), 2)
        ReDim LoadCaseInfo(20, 2)
        Dim i, j, c As Integer
        For i = 1 To neck
            z = zeile_zerlegen(sr)
            For j = 1 To 3
                NodeCoordinates(i, j) = Val(z(j - 1))
            Next j
        Next i
        For i = 1 To ngrup
            z = zeile_zerlegen(sr)
            For j = 1 To 3
                GroupTypes(i, j) = Val(z(j - 1))
            Next j
        Next i
        For i = 1 To ElementCapacity
            z = zeile_zerlegen(sr)
            ElementGroups(i) = Val(z(0))
            ' zeile_zerlegen pads every record to 17 entries, so this bound is always 8. Node
            ' columns missing from the line are read as 0.
            For j = 1 To Math.Min(z.Length - 1, 8)
                ElementNodes(i, j) = Val(z(j))
            Next j
        Next i
        For i = 1 To nelka
            z = zeile_zerlegen(sr)
            EdgeLines(i, 1) = Val(z(0)) : EdgeLines(i, 2) = Val(z(1))
        Next i
        For i = 1 To nrand
            z = zeile_zerlegen(sr)
            SupportValues(i, 1) = Val(z(0)) : SupportValues(i, 2) = Val(z(1))
        Next i
        ' Each load case starts with a record of its type and its count, stored in columns 2 and
        ' 1. Then come count records of three values: target node or element, direction, and
        ' value.
        For c = 1 To nlast
            z = zeile_zerlegen(sr)
            LoadCaseInfo(c, 2) = Val(z(0)) : LoadCaseInfo(c, 1) = Val(z(1))
            For i = 1 To LoadCaseInfo(c, 1)
                z = zeile_zerlegen(sr)
                For j = 1 To 3
                    LoadValues(i, j, c) = Val(z(j - 1))
                Next j
            Next i
        Next c
        sr.Close()
    End Sub

    ''' <summary>
    ''' One record of the FEM or STA file: its numbers split at the blanks. A missing line gives
    ''' zeros, so a short file leaves the remaining values at 0.
    ''' </summary>
    Public Function zeile_zerlegen(ByVal sr As System.IO.StreamReader) As String()
        Dim zeile As String = sr.ReadLine()
        If zeile Is Nothing Then zeile = ""
        ' Splitting on blanks and tabs while dropping empty entries treats a run of separators as
        ' one. For example, "1  2.5", a tab and "3" give "1", "2.5" and "3".
        Dim z() As String = zeile.Split(New Char() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
        ' Padding to indices 0 to 16 lets callers read up to z(16) without checking the length.
        ' The added entries are Nothing.
        If z.Length < 17 Then ReDim Preserve z(16)
        Return z
    End Function

End Module
