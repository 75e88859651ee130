''' <summary>
''' Loads the STA result file (Text2 when wert_1 is 0, TextBox16 when 1) for the load case ilast:
''' the first line holds the node and load-case counts, then each load case has one line a node
''' (ux uy uz and the 14 components in the order of ComboBox8's German list) and one line a support
''' with its reaction.
''' </summary>
Module form1
    Public Sub sta_datei_einladen()
        Dim datei As String
        If wert_1 = 0 Then datei = Form3.Text2.Text Else datei = Form3.TextBox16.Text
        ' ComboBox8 names the stress component and ComboBox11 the direction, both by position.
        Dim komponente As Integer = Math.Max(Form3.ComboBox8.Items.IndexOf(Form3.ComboBox8.Text), 0) + 1
        nver = Math.Max(Form3.ComboBox11.Items.IndexOf(Form3.ComboBox11.Text), 0) + 1
        If datei = "" OrElse Dir(datei) = "" Then
            MsgBox("STA-Datei ist nicht vorhanden!")
            Exit Sub
        End If
        Dim sr As New System.IO.StreamReader(datei)
        Dim z() As String = zeile_zerlegen(sr)
        Dim knoten As Integer = Val(z(0))
        Dim c, i, j As Integer
        For c = 1 To ilast
            For i = 1 To knoten
                z = zeile_zerlegen(sr)
                If c = ilast And i <= neck Then
                    For j = 1 To 3
                        NodeValues(i, j) = Val(z(j - 1))
                    Next j
                    NodeValues(i, 4) = Val(z(2 + komponente))
                End If
            Next i
            For i = 1 To nrand
                z = zeile_zerlegen(sr)
                If c = ilast Then SupportValues(i, 3) = Val(z(0))
            Next i
        Next c
        sr.Close()
        Dim lastfall_text As String = "Lastfall "
        Dim verschiebung_text As String = "Verschiebung "
        If language = 1 Then lastfall_text = "Load Case " : verschiebung_text = "Displacement "
        legende_text(1, 1) = Form3.ComboBox8.Text
        legende_text(2, 1) = lastfall_text & ilast
        legende_text(3, 1) = datei
        legende_text(1, 2) = verschiebung_text & Form3.ComboBox11.Text
        legende_text(2, 2) = lastfall_text & ilast
        legende_text(3, 2) = datei
    End Sub
End Module
