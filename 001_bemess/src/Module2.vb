' Moves labelled image sets between module-level state and files: per-image pixels live in
' BufferA, or in BufferA, BufferB and BufferC as three color planes, and the per-image labels live
' in axx_erste_zahl. Binary files are single byte arrays written by BinaryFormatter, with a
' separate byte array holding the labels, and the text files hold one line per image for one plane
' each. Loading and saving run as dialog chains: images and then labels, or plane A, then B, then
' C, and cancelling a dialog ends the chain there. The routines share layer_zulaessig (image
' count), layer_dimension (side length d), color_modus and datei_name, and all arrays are used
' from index 1 with index 0 left unused. Date values are also kept in the registry and in a file
' under the local application data folder.
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Module Module2
    ''' <summary>
    ''' Loads an image set from a serialized byte array whose last element is the side length, d for
    ''' gray or 3*d for color, then asks for the matching label file.
    ''' </summary>
    Sub byte_format_einladen()
        Dim ofd As New OpenFileDialog()
        With ofd
            .InitialDirectory = sAppPath1 + binaer_name
            .FileName = "test.bin"
            .DefaultExt = "*.bin"
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "BIN-File (*.bin)|*.bin|All Files (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            ' Cancelling returns before any shared state is touched.
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

' From here on, any runtime error jumps to fehler1. This covers a missing or unreadable file, a
' type rejected by ByteArrayBinder and out-of-range indexing. The dialog above is not covered.
On Error GoTo fehler1
        Dim bf As New BinaryFormatter
        ' Deserialization is restricted to a plain byte array, so any other stored type raises a
        ' SerializationException, which is handled at fehler1.
        bf.Binder = New ByteArrayBinder()
        Dim memory As New MemoryStream
        Dim buff() As Byte = My.Computer.FileSystem.ReadAllBytes(datei_name)
        Dim daten(2000000000) As Byte
        daten = bf.Deserialize(New MemoryStream(buff))
        Dim n As Integer = daten.Length
        ' Reads the trailer written by byte_format_sichern; n is the length, so n - 1 is the last
        ' index.
        layer_dimension = daten(n - 1)
        n = n - 1

        ' Ten gray 28 by 28 images give 7840 pixels plus index 0 and the trailer, so Length is
        ' 7842, n becomes 7841 and (7841 - 1) / 784 = 10. For color, the trailer still holds 3*d
        ' at this point, so nine times this gives the images of all three planes, which the
        ' division below turns into the count.
        layer_zulaessig = (n - 1) / (layer_dimension ^ 2) * IIf(layer_dimension > 64, 9, 1)
        ' A count of zero gets the same message as a read failure. The dimension and count are
        ' already overwritten at this point, but the buffers are not filled.
        If layer_zulaessig = 0 Then
            MsgBox("Read-Error in Binaer-Format")
            Exit Sub
        End If
        layer_seite_gesamt = 1
        Dim zeilen_einlesen As Integer = 0
        color_modus = 0
        ' A trailer above 64 can only be 3*d, for example 84 for d = 28, so gray images must not
        ' be wider than 64 for this test to hold.
        If layer_dimension > 64 Then
            layer_dimension = layer_dimension / 3
            color_modus = 1
            layer_zulaessig = layer_zulaessig / 3
        End If
        If color_modus = 0 Then
            For i As Double = 1 To layer_zulaessig * (layer_dimension ^ 2)
                zeilen_einlesen = zeilen_einlesen + 1
                ' Counts pixels per page, a page being anzahl_spalten by anzahl_zeilen images. For
                ' example, 10 by 5 images of 28 by 28 make 39200 pixels, so the page total rises
                ' once every 39200 pixels.
                If zeilen_einlesen = anzahl_spalten * anzahl_zeilen * (layer_dimension ^ 2) Then
                    layer_seite_gesamt = layer_seite_gesamt + 1
                    zeilen_einlesen = 0
                End If
                ' File and buffer share the same 1-based indexing, so pixel i of the file goes to
                ' BufferA(i) unchanged.
                BufferA(i) = daten(i)
            Next
        End If
        If color_modus = 1 Then
            ' A color file stores the planes one after another, A then B then C, each count*d*d
            ' bytes long.
            For i As Double = 1 To layer_zulaessig * (layer_dimension ^ 2)
                BufferA(i) = daten(i)
            Next
            ' n2 continues from the end of plane A. With 10 images of 28 by 28, B comes from 7841
            ' to 15680, C from 15681 to 23520, and the trailer sits at 23521.
            Dim n2 As Integer = layer_zulaessig * (layer_dimension ^ 2)
            For i As Double = 1 To layer_zulaessig * (layer_dimension ^ 2)
                n2 = n2 + 1
                BufferB(i) = daten(n2)
            Next
            For i As Double = 1 To layer_zulaessig * (layer_dimension ^ 2)
                n2 = n2 + 1
                BufferC(i) = daten(n2)
            Next
        End If

        ' Shows the first page, then loads the labels. Cancelling the label dialog keeps the
        ' images and leaves the count taken from the image file.
        layer_seite = 1
        byte_kennung_einladen()
        Exit Sub

' Any failure after the On Error line lands here and reports it without rethrowing.
fehler1:
        MsgBox("Read-Error in Binaer-Format")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads the labels from a serialized byte array into axx_erste_zahl and replaces the image
    ''' count with the number of labels.
    ''' </summary>
    Sub byte_kennung_einladen()
        Dim ofd As New OpenFileDialog()
        With ofd
            .InitialDirectory = sAppPath1 + binaer_name
            .FileName = "test_kennung.bin"
            .DefaultExt = "*.bi1"
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "BI1-File (*.bi1)|*.bi1|All Files (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then
                Exit Sub
            Else
                datei_name = .FileName
            End If
        End With

        Dim bf As New BinaryFormatter
        bf.Binder = New ByteArrayBinder()
        Dim memory As New MemoryStream
        Dim buff() As Byte = My.Computer.FileSystem.ReadAllBytes(datei_name)
        Dim daten(layer_zulaessig) As Byte
        ' This routine has no error handler, so a bad file or a rejected type raises to the
        ' caller. When called from byte_format_einladen, that caller's handler catches it.
        daten = bf.Deserialize(New MemoryStream(buff))
        Dim n As Integer = daten.Length
        ' Index 0 is unused, so 10 saved labels give an array of length 11 and a count of 10.
        layer_zulaessig = daten.Length - 1
        Dim zeilen_einlesen As Integer = 0
        For i As Integer = 1 To layer_zulaessig
            axx_erste_zahl(i) = daten(i)
        Next
    End Sub

    ''' <summary>
    ''' Writes the image set in the layout byte_format_einladen expects, then asks where to write
    ''' the labels.
    ''' </summary>
    Sub byte_format_sichern()
        Dim sfd As New SaveFileDialog()
        With sfd
            .InitialDirectory = sAppPath1 + binaer_name
            .FileName = "test.bin"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.bin"
            .Filter = "BIN-File (*.bin)|*.bin|All Files (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        If color_modus = 0 Then
            ' Layout: index 0 stays zero, pixels fill 1 to N with N = count*d*d, and index N+1
            ' holds the trailer.
            Dim daten(layer_zulaessig * (layer_dimension ^ 2) + 1) As Byte
            For i As Double = 1 To (layer_zulaessig * (layer_dimension ^ 2))
                daten(i) = BufferA(i)
            Next
            ' The trailer is a byte, so d must fit in 0 to 255.
            daten(layer_zulaessig * (layer_dimension ^ 2) + 1) = layer_dimension
            Dim bf As New BinaryFormatter
            Dim memory As New MemoryStream
            bf.Serialize(memory, daten)
            My.Computer.FileSystem.WriteAllBytes(datei_name, memory.GetBuffer, False)
        End If
        If color_modus = 1 Then
            ' Same layout with the three planes back to back and the trailer after all 3*N pixels.
            Dim daten2(3 * (layer_zulaessig * (layer_dimension ^ 2)) + 1) As Byte
            For i As Double = 1 To layer_zulaessig * (layer_dimension ^ 2)
                daten2(i) = BufferA(i)
            Next
            Dim n2 As Integer = layer_zulaessig * (layer_dimension ^ 2)
            For i As Double = 1 To layer_zulaessig * (layer_dimension ^ 2)
                n2 = n2 + 1
                daten2(n2) = BufferB(i)
            Next
            For i As Double = 1 To layer_zulaessig * (layer_dimension ^ 2)
                n2 = n2 + 1
                daten2(n2) = BufferC(i)
            Next
            ' Writing 3*d marks the file as color. The loader recognises this only when 3*d
            ' exceeds 64, which means d of 22 or more, and 3*d must still fit in a byte, which
            ' means d of at most 85.
            daten2(3 * (layer_zulaessig * (layer_dimension ^ 2)) + 1) = layer_dimension * 3
            Dim bf2 As New BinaryFormatter
            Dim memory2 As New MemoryStream
            bf2.Serialize(memory2, daten2)
            My.Computer.FileSystem.WriteAllBytes(datei_name, memory2.GetBuffer, False)
        End If

        ' Labels are saved only after the image file, and cancelling the image dialog returns
        ' before this call.
        byte_kennung_sichern()

    End Sub
    ''' <summary>
    ''' Saves axx_erste_zahl(1 to count) as a serialized byte array, proposing the image file name
    ''' with its last character changed.
    ''' </summary>
    Sub byte_kennung_sichern()
        Dim sfd As New SaveFileDialog()
        With sfd
            .InitialDirectory = sAppPath1 + binaer_name
            Dim laenge As Integer = Len(datei_name)
            ' The Mid statement replaces the final character, so "C:\data\test.bin" becomes
            ' "C:\data\test.bi1". This name is the default the user sees.
            Mid(datei_name, laenge, laenge) = "1"
            .FileName = datei_name
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.bi1"
            .Filter = "BI1-File (*.bi1)|*.bi1|All Files (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        ' Index 0 stays unused, so byte_kennung_einladen recovers the count as Length - 1.
        Dim daten(layer_zulaessig) As Byte
        For i As Integer = 1 To layer_zulaessig
            daten(i) = axx_erste_zahl(i)
        Next
        Dim bf As New BinaryFormatter
        Dim memory As New MemoryStream
        bf.Serialize(memory, daten)
        My.Computer.FileSystem.WriteAllBytes(datei_name, memory.GetBuffer, False)
    End Sub

    ''' <summary>
    ''' Writes plane A as text, one line per image: the label, then d*d values with no spaces.
    ''' Choosing the color filter entry sets color mode and goes on to save planes B and C.
    ''' </summary>
    Sub csv_sichern()
        Dim sfd1 As New SaveFileDialog()
        With sfd1
            .InitialDirectory = sAppPath1 + csv_name
            .FileName = "test.csv"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.csv"
            If color_modus = 0 Then
                .Filter = "CSV-Gray (*.csv)|*.csv|CSV-Color (*.cs1)|*.cs1|" &
                "Alle Dateien (*.*)|*.*"
            Else
                .Filter = "CSV-Color (*.cs1)|*.cs1|CSV-Gray (*.csv)|*.csv|" &
                "Alle Dateien (*.*)|*.*"
            End If
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
            ' The color entry stands second in gray mode and first in color mode.
            Dim farbe_index As Integer = 2 - color_modus
            ' The filter choice, not the previous mode, decides whether planes B and C are written
            ' afterwards.
            color_modus = 0
            If .FilterIndex = farbe_index Then color_modus = 1
        End With

        Dim fi1 As New FileInfo(datei_name)
        ' The StreamWriter overwrites any existing file of that name.
        Dim sw1 As New StreamWriter(datei_name)
        Dim lauf0 As Integer = 0
        For lauf3 As Integer = 1 To layer_zulaessig
            lauf0 = lauf0 + 1
            ' A set cancel flag stops after the images already written, and the file is still
            ' closed below.
            If einlesen_abbrechen = 1 Then Exit For
            ' Image k starts after (k - 1)*d*d pixels, so the third 28 by 28 image begins at index
            ' 1569.
            Dim lauf1 As Integer = (lauf3 - 1) * (layer_dimension ^ 2)
            Dim zeile As String = ""
            For lauf As Integer = 1 To layer_dimension
                For lauf2 As Integer = 1 To layer_dimension
                    lauf1 = lauf1 + 1
                    ' Str puts a leading space before non-negative numbers; Replace removes these
                    ' spaces below.
                    zeile = zeile & Str(Int(BufferA(lauf1))) & ","
                Next lauf2
            Next lauf

            ' Example for a 2 by 2 image with pixels 0, 255, 7, 3 and label 5: the text " 5, 0,
            ' 255, 7, 3," loses its last comma and its spaces, giving "5,0,255,7,3".
            zeile = Str(axx_erste_zahl(lauf3)) & "," & zeile
            Dim laenge As Integer = Len(zeile)
            zeile = Mid(zeile, 1, laenge - 1)
            zeile = zeile.Replace(" ", "")
            sw1.WriteLine(zeile)
        Next lauf3
        sw1.Close()

        ' Continues the color chain: plane B goes to a .cs2 file and then plane C to a .cs3 file.
        If color_modus = 1 Then
            csv_sichern_color2()
        End If
    End Sub
    ''' <summary>
    ''' Writes plane C (BufferC) to a .cs3 file in the same line format as csv_sichern and ends the
    ''' save chain.
    ''' </summary>
    Sub csv_sichern_color3()

        Dim sfd1 As New SaveFileDialog()
        With sfd1
            .InitialDirectory = sAppPath1 + csv_name
            .FileName = "test.cs3"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.cs3"
            .Filter = "CS3-File (*.cs3)|*.cs3|" &
                      "Alle Dateien (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        Dim fi1 As New FileInfo(datei_name)
        Dim sw1 As New StreamWriter(datei_name)
        Dim lauf0 As Integer = 0
        For lauf3 As Integer = 1 To layer_zulaessig
            lauf0 = lauf0 + 1
            If einlesen_abbrechen = 1 Then Exit For
            Dim lauf1 As Integer = (lauf3 - 1) * (layer_dimension ^ 2)
            Dim zeile As String = ""
            For lauf As Integer = 1 To layer_dimension
                For lauf2 As Integer = 1 To layer_dimension
                    lauf1 = lauf1 + 1
                    zeile = zeile & Str(Int(BufferC(lauf1))) & ","
                Next lauf2
            Next lauf

            zeile = Str(axx_erste_zahl(lauf3)) & "," & zeile
            Dim laenge As Integer = Len(zeile)
            zeile = Mid(zeile, 1, laenge - 1)
            zeile = zeile.Replace(" ", "")
            sw1.WriteLine(zeile)
        Next lauf3
        sw1.Close()
    End Sub
    ''' <summary>
    ''' Writes plane B (BufferB) to a .cs2 file, then asks for the .cs3 file for plane C.
    ''' </summary>
    Sub csv_sichern_color2()
        Dim sfd1 As New SaveFileDialog()
        With sfd1
            .InitialDirectory = sAppPath1 + csv_name
            .FileName = "test.cs2"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.cs2"
            .Filter = "CS2-File (*.cs2)|*.cs2|" &
                      "Alle Dateien (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        Dim fi1 As New FileInfo(datei_name)
        Dim sw1 As New StreamWriter(datei_name)
        Dim lauf0 As Integer = 0
        For lauf3 As Integer = 1 To layer_zulaessig
            lauf0 = lauf0 + 1
            If einlesen_abbrechen = 1 Then Exit For
            Dim lauf1 As Integer = (lauf3 - 1) * (layer_dimension ^ 2)
            Dim zeile As String = ""
            For lauf As Integer = 1 To layer_dimension
                For lauf2 As Integer = 1 To layer_dimension
                    lauf1 = lauf1 + 1
                    zeile = zeile & Str(Int(BufferB(lauf1))) & ","
                Next lauf2
            Next lauf

            zeile = Str(axx_erste_zahl(lauf3)) & "," & zeile
            Dim laenge As Integer = Len(zeile)
            zeile = Mid(zeile, 1, laenge - 1)
            zeile = zeile.Replace(" ", "")
            sw1.WriteLine(zeile)
        Next lauf3
        sw1.Close()
        ' This call is reached only when the .cs2 dialog was not cancelled.
        csv_sichern_color3()
    End Sub

    ''' <summary>
    ''' Writes plane A to a .cs1 file in the same line format, without going on to planes B or C.
    ''' </summary>
    Sub csv_sichern_color1()
        Dim sfd1 As New SaveFileDialog()
        With sfd1
            .InitialDirectory = sAppPath1 + csv_name
            .FileName = "test.cs1"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.cs1"
            .Filter = "CS1-File (*.cs1)|*.cs1|" &
                      "Alle Dateien (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        Dim fi1 As New FileInfo(datei_name)
        Dim sw1 As New StreamWriter(datei_name)
        Dim lauf0 As Integer = 0
        For lauf3 As Integer = 1 To layer_zulaessig
            lauf0 = lauf0 + 1
            If einlesen_abbrechen = 1 Then Exit For
            Dim lauf1 As Integer = (lauf3 - 1) * (layer_dimension ^ 2)
            Dim zeile As String = ""
            For lauf As Integer = 1 To layer_dimension
                For lauf2 As Integer = 1 To layer_dimension
                    lauf1 = lauf1 + 1
                    zeile = zeile & Str(Int(BufferA(lauf1))) & ","
                Next lauf2
            Next lauf

            zeile = Str(axx_erste_zahl(lauf3)) & "," & zeile
            Dim laenge As Integer = Len(zeile)
            zeile = Mid(zeile, 1, laenge - 1)
            zeile = zeile.Replace(" ", "")
            sw1.WriteLine(zeile)
        Next lauf3
        sw1.Close()

    End Sub
    ''' <summary>
    ''' Reads a .cs3 file into plane C with the same parser as csv_einladen and ends the load chain.
    ''' </summary>
    Sub csv_einladen_color3()
        Dim ofd As New OpenFileDialog()
        With ofd
            .InitialDirectory = sAppPath1 + csv_name
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "CSV-Dateien (*.cs3)|*.cs3|" &
                      "Alle Dateien (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        Dim fi As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim zeile_nr As Integer = 0
        Dim zeile_text As String
        Dim anzahl_zahl As Integer
        Dim start_pos As Integer
        Dim laenge As Integer
        Dim neue_laenge As Integer
        Dim scdata(100000000) As Byte
        Dim nzz_2 As Integer
        LoadZoneCount = 0
        Dim zeilen As Integer = 0
        wert = 500.0
        layer_zulaessig = 0
        Do
            zeile_nr = zeile_nr + 1
            zeile_text = sr.ReadLine()
            zeile_text = "," & zeile_text
            layer_aktuell = zeile_nr
            laenge = Len(zeile_text)
            zeilen = zeilen + 1
            If zeilen = 1000 Then
                layer_seite_gesamt = layer_seite_gesamt + 1
                layer_seite = 1
                zeilen = 0
            End If

            neue_laenge = laenge

            If laenge <= 10 Then
                layer_zulaessig = zeile_nr - 1
                Exit Do
            End If
Repeat_1:
            anzahl_zahl = 0
            For start_pos = neue_laenge To 1 Step -1
                anzahl_zahl = anzahl_zahl + 1
                If start_pos > 1 Then
                    If Mid(zeile_text, start_pos - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        scdata(LoadZoneCount) = Val(Mid(zeile_text, start_pos, anzahl_zahl))
                        neue_laenge = start_pos - 1
                        If neue_laenge > 1 Then GoTo Repeat_1
                    End If
                End If
            Next
            axx_erste_zahl(layer_aktuell) = scdata(LoadZoneCount)
            If zeile_nr = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            LoadZoneCount = LoadZoneCount - 1
            nzz_2 = LoadZoneCount - (layer_dimension * layer_dimension)
            For start_pos = LoadZoneCount To 1 Step -1
                nzz_2 = nzz_2 + 1
                BufferC(nzz_2) = scdata(start_pos)
            Next

            If layer_zulaessig <> 0 Then
                If zeile_nr >= layer_zulaessig Then Exit Do
            End If
        Loop
        sr.Close()
        layer_aktuell = 1

    End Sub

    ''' <summary>
    ''' Reads a .cs2 file into plane B with the same parser as csv_einladen, then asks for the .cs3
    ''' file.
    ''' </summary>
    Sub csv_einladen_color2()
        Dim ofd As New OpenFileDialog()
        With ofd
            .InitialDirectory = sAppPath1 + csv_name
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "CSV-Dateien (*.cs2)|*.cs2|" &
                      "Alle Dateien (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        Dim fi As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim zeile_nr As Integer = 0
        Dim zeile_text As String
        Dim anzahl_zahl As Integer
        Dim start_pos As Integer
        Dim laenge As Integer
        Dim neue_laenge As Integer
        Dim scdata(100000000) As Byte
        Dim nzz_2 As Integer
        LoadZoneCount = 0
        Dim zeilen As Integer = 0
        wert = 500.0
        layer_zulaessig = 0
        Do
            zeile_nr = zeile_nr + 1
            zeile_text = sr.ReadLine()
            zeile_text = "," & zeile_text
            layer_aktuell = zeile_nr
            laenge = Len(zeile_text)
            zeilen = zeilen + 1
            If zeilen = 1000 Then
                layer_seite_gesamt = layer_seite_gesamt + 1
                layer_seite = 1
                zeilen = 0
            End If

            neue_laenge = laenge

            If laenge <= 10 Then
                layer_zulaessig = zeile_nr - 1
                Exit Do
            End If
Repeat_1:
            anzahl_zahl = 0
            For start_pos = neue_laenge To 1 Step -1
                anzahl_zahl = anzahl_zahl + 1
                If start_pos > 1 Then
                    If Mid(zeile_text, start_pos - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        scdata(LoadZoneCount) = Val(Mid(zeile_text, start_pos, anzahl_zahl))
                        neue_laenge = start_pos - 1
                        If neue_laenge > 1 Then GoTo Repeat_1
                    End If
                End If
            Next
            axx_erste_zahl(layer_aktuell) = scdata(LoadZoneCount)
            If zeile_nr = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            LoadZoneCount = LoadZoneCount - 1
            nzz_2 = LoadZoneCount - (layer_dimension * layer_dimension)
            For start_pos = LoadZoneCount To 1 Step -1
                nzz_2 = nzz_2 + 1
                BufferB(nzz_2) = scdata(start_pos)
            Next

            If layer_zulaessig <> 0 Then
                If zeile_nr >= layer_zulaessig Then Exit Do
            End If
        Loop
        sr.Close()
        layer_aktuell = 1
        ' Completing plane B goes on to plane C, and cancelling that dialog leaves plane C
        ' unchanged.
        csv_einladen_color3()
    End Sub

    ''' <summary>
    ''' Reads a .cs1 file into plane A with the same parser as csv_einladen, then continues with
    ''' planes B and C.
    ''' </summary>
    Sub csv_einladen_color1()
        Dim ofd As New OpenFileDialog()
        With ofd
            .InitialDirectory = sAppPath1 + csv_name
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "CS1-Dateien (*.cs1)|*.cs1|" &
                      "Alle Dateien (*.*)|*.*"
            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        Dim fi As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim zeile_nr As Integer = 0
        Dim zeile_text As String
        Dim anzahl_zahl As Integer
        Dim start_pos As Integer
        Dim laenge As Integer
        Dim neue_laenge As Integer
        Dim scdata(100000000) As Byte
        Dim nzz_2 As Integer
        LoadZoneCount = 0
        Dim zeilen As Integer = 0
        layer_zulaessig = 0
        Do
            zeile_nr = zeile_nr + 1
            zeile_text = sr.ReadLine()
            zeile_text = "," & zeile_text
            layer_aktuell = zeile_nr
            laenge = Len(zeile_text)
            zeilen = zeilen + 1
            If zeilen = 1000 Then
                layer_seite_gesamt = layer_seite_gesamt + 1
                layer_seite = 1
                zeilen = 0
            End If

            neue_laenge = laenge

            If laenge <= 10 Then
                layer_zulaessig = zeile_nr - 1
                Exit Do
            End If
Repeat_1:
            anzahl_zahl = 0
            For start_pos = neue_laenge To 1 Step -1
                anzahl_zahl = anzahl_zahl + 1
                If start_pos > 1 Then
                    If Mid(zeile_text, start_pos - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        scdata(LoadZoneCount) = Val(Mid(zeile_text, start_pos, anzahl_zahl))
                        neue_laenge = start_pos - 1
                        If neue_laenge > 1 Then GoTo Repeat_1
                    End If
                End If
            Next
            axx_erste_zahl(layer_aktuell) = scdata(LoadZoneCount)
            If zeile_nr = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            LoadZoneCount = LoadZoneCount - 1
            nzz_2 = LoadZoneCount - (layer_dimension * layer_dimension)
            For start_pos = LoadZoneCount To 1 Step -1
                nzz_2 = nzz_2 + 1
                BufferA(nzz_2) = scdata(start_pos)
            Next

            If layer_zulaessig <> 0 Then
                If zeile_nr >= layer_zulaessig Then Exit Do
            End If
        Loop
        sr.Close()
        layer_aktuell = 1
        csv_einladen_color2()
    End Sub
    ''' <summary>
    ''' Only records the chosen path in datei_name and sets wert to 1; the image is not opened here,
    ''' and the chosen filter entry is not read.
    ''' </summary>
    Sub bitmap_file_einladen()
        Dim ofd As New OpenFileDialog()
        With ofd
            .InitialDirectory = sAppPath1 + "\Images\"
            .CheckFileExists = True
            .CheckPathExists = True
            If color_modus = 0 Then
                .Filter = "JPG-Gray (*.jpg)|*.jpg|" &
                "JPG-Color (*.jpg)|*.jpg|" &
                 "All Files (*.*)|*.*"
            Else
                .Filter = "JPG-Color (*.jpg)|*.jpg|" &
                "JPG-Gray (*.jpg)|*.jpg|" &
                 "All Files (*.*)|*.*"
            End If

            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
            wert = 1
        End With
    End Sub
    ''' <summary>
    ''' Tracks two dates in the registry, a first date and a last date, and leaves in mdatediff_reg
    ''' the number of days since the first date. The parameter is not used.
    ''' </summary>
    Sub pixel_skalieren(ByVal itage As Object)
        Dim vdate1 As String = CStr(Today)
        Dim vdate2 As String
        Dim vdate3 As String
        vdate2 = My.Computer.Registry.GetValue(mk1, mk2, Nothing)
        vdate3 = My.Computer.Registry.GetValue(mk1, mk3, Nothing)
        ' With no first date stored, today becomes the first date.
        If vdate2 = "" Then vdate2 = vdate1
        Dim zaehler_qb1 As Integer = 0
        ' A last date later than today gives a negative difference. In that case the result is set
        ' to 1000 and nothing is written back.
        mdatediff_reg = DateDiff("d", vdate3, vdate1)
        If mdatediff_reg < 0 Then
            mdatediff_reg = 1000
            Exit Sub
        End If
        ' Keeps the first date and moves the last date to today.
        My.Computer.Registry.SetValue(mk1, mk2, vdate2)
        My.Computer.Registry.SetValue(mk1, mk3, vdate1)
        ' Example: first date 10 days ago and last date yesterday gives 10; a first date of today
        ' gives 0, which is raised to 1.
        mdatediff_reg = DateDiff("d", vdate2, vdate1)
        If mdatediff_reg = 0 Then mdatediff_reg = 1

    End Sub
    ''' <summary>
    ''' Builds mk1, mk2, mk3 and mdate by reversing qb1, qb2, qb3 and qbdate, so "abc" becomes
    ''' "cba". pixel_skalieren and pixel_berechnen read the values filled in here.
    ''' </summary>
    Sub ReverseRegistryKeyStrings()

        Dim lauf2 As Integer = 0
        ' Copying first gives a string of the right length, so the Mid statement can overwrite it
        ' one character at a time.
        mk1 = qb1
        For lauf As Integer = Len(qb1) To 1 Step -1
            lauf2 = lauf2 + 1
            Mid(mk1, lauf2, 1) = Mid(qb1, lauf, 1)
        Next
        lauf2 = 0
        mk2 = qb2
        For lauf As Integer = Len(qb2) To 1 Step -1
            lauf2 = lauf2 + 1
            Mid(mk2, lauf2, 1) = Mid(qb2, lauf, 1)
        Next
        lauf2 = 0
        mk3 = qb3
        For lauf As Integer = Len(qb3) To 1 Step -1
            lauf2 = lauf2 + 1
            Mid(mk3, lauf2, 1) = Mid(qb3, lauf, 1)
        Next
        lauf2 = 0
        mdate = qbdate
        For lauf As Integer = Len(qbdate) To 1 Step -1
            lauf2 = lauf2 + 1
            Mid(mdate, lauf2, 1) = Mid(qbdate, lauf, 1)
        Next
    End Sub

    ''' <summary>
    ''' Reads plane A from a text file, one image per line as written by csv_sichern, and takes the
    ''' side length from the first line's field count.
    ''' </summary>
    Sub csv_einladen()
        Dim ofd As New OpenFileDialog()
        With ofd
            .InitialDirectory = sAppPath1 + csv_name
            .CheckFileExists = True
            .CheckPathExists = True
            If color_modus = 0 Then
                .Filter = "CSV-Gray (*.csv)|*.csv|" &
                          "CSV-Color (*.cs1)|*.cs1|" &
                          "All Files (*.*)|*.*"
            Else
                .Filter = "CSV-Color (*.cs1)|*.cs1|" &
                "CSV-Gray (*.csv)|*.csv|" &
                 "All Files (*.*)|*.*"
            End If

            Dim result As DialogResult = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            datei_name = .FileName
        End With

        Dim fi As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim zeile_nr As Integer = 0
        Dim zeile_text As String
        Dim anzahl_zahl As Integer
        Dim start_pos As Integer
        Dim laenge As Integer
        Dim neue_laenge As Integer
        Dim scdata(100000000) As Byte
        Dim nzz_2 As Integer
        LoadZoneCount = 0
        Dim zeilen As Integer = 0
        wert = 500.0
        layer_zulaessig = 0
        Do
            zeile_nr = zeile_nr + 1
            zeile_text = sr.ReadLine()
            ' The added comma means every field, the label included, follows a comma, which is
            ' what the right-to-left scan looks for.
            zeile_text = "," & zeile_text
            layer_aktuell = zeile_nr
            laenge = Len(zeile_text)
            zeilen = zeilen + 1
            ' Adds a page for every 1000 lines read, on top of the page total already set.
            If zeilen = 1000 Then
                layer_seite_gesamt = layer_seite_gesamt + 1
                layer_seite = 1
                zeilen = 0
            End If

            neue_laenge = laenge

            ' At end of file, ReadLine gives Nothing and the text is just ",", of length 1. Any
            ' line of 10 characters or fewer also ends the read, and the count becomes the number
            ' of lines before it.
            If laenge <= 10 Then
                layer_zulaessig = zeile_nr - 1
                Exit Do
            End If
' Scans from neue_laenge leftwards until a comma, turns the text after it into one value, then
' restarts left of that comma. For ",5,0,255" this stores 255, then 0, then 5. Values must be 0 to
' 255 because scdata holds bytes.
Repeat_1:
            anzahl_zahl = 0
            For start_pos = neue_laenge To 1 Step -1
                anzahl_zahl = anzahl_zahl + 1
                If start_pos > 1 Then
                    If Mid(zeile_text, start_pos - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        scdata(LoadZoneCount) = Val(Mid(zeile_text, start_pos, anzahl_zahl))
                        neue_laenge = start_pos - 1
                        If neue_laenge > 1 Then GoTo Repeat_1
                    End If
                End If
            Next
            ' Fields are collected right to left, so the last value stored for the line is its
            ' first field, the label.
            axx_erste_zahl(layer_aktuell) = scdata(LoadZoneCount)
            ' The first line yields d*d + 1 values: 1025 gives 32, 2305 gives 48, 4097 gives 64,
            ' and every other count keeps 28.
            If zeile_nr = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            ' Drops the label from the count. LoadZoneCount runs on across lines, so after line k
            ' it equals k*d*d, and the next line's first pixel overwrites this label's slot.
            LoadZoneCount = LoadZoneCount - 1
            nzz_2 = LoadZoneCount - (layer_dimension * layer_dimension)
            For start_pos = LoadZoneCount To 1 Step -1
                nzz_2 = nzz_2 + 1
                BufferA(nzz_2) = scdata(start_pos)
            Next

            If layer_zulaessig <> 0 Then
                If zeile_nr >= layer_zulaessig Then Exit Do
            End If
        Loop
        sr.Close()
        layer_aktuell = 1
        ' Color loading follows the mode set before the dialog; the chosen filter entry is not
        ' read.
        If color_modus = 1 Then
            csv_einladen_color2()
        End If
    End Sub
    Sub pixel_berechnen(ByVal itage As Object)
        Dim share_datei As String
        share_datei = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        ' mdate is appended without adding a separator, so the path depends on mdate's own leading
        ' characters.
        share_datei = share_datei + mdate
        Dim vdate1 As String = CStr(Today)
        Dim vdate2, vdate3 As String
        Dim lauf As Integer
        ' With no file yet, one is created with 80 padding lines followed by today's date twice.
        If Dir(share_datei) = "" Then
            vdate3 = vdate1
            vdate2 = vdate1
            Dim fi As New FileInfo(share_datei)
            Dim sw As New StreamWriter(share_datei)
            For lauf = 1 To 80
                sw.WriteLine("                   ")
            Next lauf
            sw.WriteLine(vdate3)
            sw.WriteLine(vdate2)
            sw.Close()
        End If
        Dim fi_1 As New FileInfo(share_datei)
        Dim sr As New StreamReader(share_datei)
        ' Skips the 80 padding lines; the loop's assignments to vdate3 are overwritten on the next
        ' read.
        For lauf = 1 To 80
            vdate3 = sr.ReadLine()
        Next lauf
        vdate3 = sr.ReadLine()
        vdate2 = sr.ReadLine()
        sr.Close()
        Dim zaehler_qb1 As Integer = 0
        ' A last date later than today gives a negative difference. In that case the result is set
        ' to 1000 and the file is left unchanged.
        mdatediff_datei = DateDiff("d", vdate2, vdate1)
        If mdatediff_datei < 0 Then
            mdatediff_datei = 1000
            Exit Sub
        End If
        ' Rewrites the file with the same padding, keeping the first date and setting the last
        ' date to today.
        Dim fi_2 As New FileInfo(share_datei)
        Dim sw_new As New StreamWriter(share_datei)
        For lauf = 1 To 80
            sw_new.WriteLine("                   ")
        Next lauf
        sw_new.WriteLine(vdate3)
        sw_new.WriteLine(vdate1)
        sw_new.Close()
        ' Example: first date 5 days ago gives 5, and a first date of today gives 0, which is
        ' raised to 1.
        mdatediff_datei = DateDiff("d", vdate3, vdate1)

        If mdatediff_datei = 0 Then mdatediff_datei = 1

    End Sub

    ''' <summary>
    ''' Limits BinaryFormatter to producing a byte array, whatever the stream names as its type.
    ''' </summary>
    Private NotInheritable Class ByteArrayBinder
        Inherits SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' The assembly name is ignored; only the full type name of Byte() is accepted, and any
            ' other name throws.
            If typeName = GetType(Byte()).FullName Then Return GetType(Byte())
            Throw New SerializationException("Unerwarteter Typ: " & typeName)
        End Function
    End Class

End Module
