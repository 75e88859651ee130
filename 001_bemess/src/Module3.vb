' Moves layer pixel data between the shared buffers BufferA, BufferB and BufferC and files on
' disk. Binary .bin files carry one serialized byte array, and a companion .bi1 file holds the
' leading number of each layer from axx_erste_zahl. Text files hold one comma-separated line per
' layer: gray or first-channel data in .csv or .cs1, and the second and third colour channels in
' .cs2 and .cs3. In colour mode the save and load routines chain, so each one opens its own dialog
' and then calls the next channel's routine. All of them work through module-level state
' (layer_zulaessig as layer count, layer_dimension as side length, color_modus), so those must be
' set before saving. The module also counts days against dates kept in the registry and computes a
' weighted digit sum of registration_code.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Module Module3

    ''' <summary>
    ''' Lets the user pick a .bin file and unwraps its payload with bin_daten_lesen. It fills
    ''' BufferA, or in colour mode BufferA, BufferB and BufferC, then chains to
    ''' byte_kennung_einladen for the per-layer numbers. Cancelling the dialog leaves all shared
    ''' state untouched.
    ''' </summary>
    Public Sub byte_format_einladen()
        Dim CD1 As New OpenFileDialog
        Dim binformat As BinaryFormatter
        Dim fstream As MemoryStream

        With CD1
            .InitialDirectory = sAppPath1 & binaer_name
            .FileName = "test.bin"
            .DefaultExt = "*.bin"
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "BIN-File (*.bin)|*.bin|All Files (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        ' From here any runtime error jumps to label 10 and shows the read-error message. This
        ' covers the InvalidDataException from bin_daten_lesen, an index past the buffers, and an
        ' error raised inside byte_kennung_einladen. Values assigned before the error stay
        ' changed.
        On Error GoTo 10
        binformat = New BinaryFormatter
        fstream = New MemoryStream
        Dim buffer() As Byte = My.Computer.FileSystem.ReadAllBytes(datei_name)
        Dim data() As Byte
        data = bin_daten_lesen(buffer)
        Dim ib As Integer

        ib = data.Length
        ' The last payload byte is the side length written by byte_format_sichern: 28 for a gray
        ' set of 28×28 layers, or 84 (3 × 28) for colour. Any value above 64 therefore means
        ' colour.
        layer_dimension = data(ib - 1)
        ib = ib - 1
        ' Element 0 and the last element are not pixels, so the pixel count is the length minus 2.
        ' Example: 10 gray layers of 28: length 7842, (7841 - 1) / 784 = 10. For colour the tripled
        ' side gives nine times the real area, so the count is multiplied by nine: the layers of
        ' all three channels, which the colour branch below divides by three.
        layer_zulaessig = System.Math.Round((ib - 1) / (layer_dimension ^ 2) * IIf(layer_dimension > 64, 9, 1))

        ' A zero count means the payload is too short for a single layer, so the routine returns
        ' before any buffer is written.
        If layer_zulaessig = 0 Then MsgBox("Read-Error in Binaer-Format") : Exit Sub

        ' Restarts the page count; the gray loop below adds one page per full grid of layers.
        layer_seite_gesamt = 1
        Dim idummy As Integer = 0
        color_modus = 0
        ' Colour case: the stored side 84 becomes 28 and the count becomes layers per channel.
        ' Example: 10 colour layers of 28 give a payload of 23522 bytes. Then 23520 / 7056 = 3.33,
        ' times 9 is 30, divided by 3 is 10.
        If layer_dimension > 64 Then
            layer_dimension = System.Math.Round(layer_dimension / 3)
            color_modus = 1
            layer_zulaessig = layer_zulaessig / 3
        End If

        If color_modus = 0 Then
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                idummy = idummy + 1
                ' A page is a grid of anzahl_spalten × anzahl_zeilen layers. Example: a 5×4 grid
                ' of 784-pixel layers adds a page every 15680 pixels, so 30 layers give
                ' layer_seite_gesamt = 2.
                If idummy = (anzahl_spalten * anzahl_zeilen) * layer_dimension ^ 2 Then
                    layer_seite_gesamt = layer_seite_gesamt + 1
                    idummy = 0
                End If
                ' Payload index k maps straight to BufferA(k), because index 0 is unused in both.
                BufferA(k) = data(k)
            Next k
        End If

        ' A colour payload holds the channels back to back: A in 1..n, B in n+1..2n and C in
        ' 2n+1..3n, where n = layers × side².
        If color_modus = 1 Then
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                BufferA(k) = data(k)
            Next k
            ' ipos starts at the end of channel A and keeps running through B into C without a
            ' reset.
            Dim ipos As Integer = layer_zulaessig * layer_dimension ^ 2
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                ipos = ipos + 1
                BufferB(k) = data(ipos)
            Next k
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                ipos = ipos + 1
                BufferC(k) = data(ipos)
            Next k
        End If

        layer_seite = 1
        ' If this second dialog is cancelled, the pixels stay loaded while axx_erste_zahl keeps
        ' its previous values.
        byte_kennung_einladen()
        Exit Sub
10:
        MsgBox("Read-Error in Binaer-Format")
    End Sub

    ' Liest ein gespeichertes Byte-Array direkt aus dem Datenformat, ohne Objekte zu deserialisieren
    Private Function bin_daten_lesen(ByVal buffer() As Byte) As Byte()
        ' Expects the exact record layout that BinaryFormatter.Serialize writes for a Byte array
        ' in the save routines. That is a stream header record, then a single primitive array
        ' record with an object id, a length and an element type code. Any mismatch throws
        ' InvalidDataException.
        Dim reader As New BinaryReader(New MemoryStream(buffer))
        ' The first byte must be header record type 0. The 16 bytes after it (root id, header id
        ' and two version numbers) are skipped without a check.
        If reader.ReadByte() <> 0 Then Throw New InvalidDataException("Read-Error in Binaer-Format")
        reader.ReadBytes(16)
        ' Record type 15 marks a one-dimensional array of a primitive type.
        If reader.ReadByte() <> 15 Then Throw New InvalidDataException("Read-Error in Binaer-Format")
        ' Skips the array's object id, which is not needed to recover the bytes.
        reader.ReadInt32()
        Dim laenge As Integer = reader.ReadInt32()
        ' Element type code 2 is Byte. A negative length is rejected here, before ReadBytes would
        ' receive it.
        If reader.ReadByte() <> 2 Or laenge < 0 Then Throw New InvalidDataException("Read-Error in Binaer-Format")
        Dim daten() As Byte = reader.ReadBytes(laenge)
        ' ReadBytes returns fewer bytes at the end of the stream instead of throwing, so a
        ' truncated file is caught here. Bytes after the array, including the end record and any
        ' unused tail written by GetBuffer, are ignored.
        If daten.Length <> laenge Then Throw New InvalidDataException("Read-Error in Binaer-Format")
        Return daten
    End Function

    ''' <summary>
    ''' Loads the .bi1 file into axx_erste_zahl, starting at index 1. It then resets layer_zulaessig
    ''' to the payload length minus 1, so the layer count follows this file. Example: an 11-byte
    ''' payload gives 10 layers.
    ''' </summary>
    Public Sub byte_kennung_einladen()
        Dim CD1 As New OpenFileDialog

        With CD1
            .InitialDirectory = sAppPath1 & binaer_name
            .FileName = "test_kennung.bin"
            .DefaultExt = "*.bi1"
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "BI1-File (*.bi1)|*.bi1|All Files (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim binformat As New BinaryFormatter
        Dim fstream As New MemoryStream

        Dim buffer() As Byte = My.Computer.FileSystem.ReadAllBytes(datei_name)
        Dim data(layer_zulaessig) As Byte
        ' There is no local handler here. When called from byte_format_einladen, a thrown error
        ' reaches that routine's label 10 and shows its read-error message.
        data = bin_daten_lesen(buffer)
        Dim ib As Integer

        ib = data.Length
        ' Element 0 is unused, so the count excludes it.
        layer_zulaessig = data.Length - 1
        Dim idummy As Integer = 0
        For k = 1 To layer_zulaessig
            axx_erste_zahl(k) = data(k)
        Next k
    End Sub

    ''' <summary>
    ''' Writes the current layers as one serialized byte array. In gray mode the array has n + 2
    ''' elements: index 0 empty, pixels at 1..n and the side length at n + 1. Example: 10 layers of
    ''' 28 give n = 7840, an array of 7842 bytes and a last byte of 28. Afterwards it chains to
    ''' byte_kennung_sichern.
    ''' </summary>
    Public Sub byte_format_sichern()
        Dim CD1 As New SaveFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & binaer_name
            .FileName = "test.bin"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.bin"
            .Filter = "BIN-File (*.bin)|*.bin|All Files (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        If color_modus = 0 Then
            ' In VB the bound in Dim is the upper index, so this array has n + 2 elements with the
            ' last at n + 1.
            Dim data(layer_zulaessig * layer_dimension ^ 2 + 1) As Byte
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                data(k) = BufferA(k)
            Next
            ' The side length is stored as a Byte, so it must stay within 0 to 255.
            data(layer_zulaessig * layer_dimension ^ 2 + 1) = layer_dimension
            Dim binformat As New BinaryFormatter
            Dim fstream As New MemoryStream
            binformat.Serialize(fstream, data)
            ' GetBuffer returns the stream's whole internal array, which can extend past the
            ' serialized data. bin_daten_lesen reads only the declared array length, so the extra
            ' bytes do no harm on load.
            My.Computer.FileSystem.WriteAllBytes(datei_name, fstream.GetBuffer, False)
        End If

        If color_modus = 1 Then
            ' The colour array holds the three channels in the same back-to-back order that
            ' byte_format_einladen expects.
            Dim data(3 * layer_zulaessig * layer_dimension ^ 2 + 1) As Byte
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                data(k) = BufferA(k)
            Next
            Dim ipos As Integer
            ipos = layer_zulaessig * layer_dimension ^ 2
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                ipos = ipos + 1
                data(ipos) = BufferB(k)
            Next
            For k = 1 To layer_zulaessig * layer_dimension ^ 2
                ipos = ipos + 1
                data(ipos) = BufferC(k)
            Next
            ' The side is stored tripled, for example 28 becomes 84 and 64 becomes 192, which is
            ' how the loader tells colour (above 64) from gray.
            data(3 * layer_zulaessig * layer_dimension ^ 2 + 1) = layer_dimension * 3
            Dim binformat As New BinaryFormatter
            Dim fstream As New MemoryStream
            binformat.Serialize(fstream, data)
            My.Computer.FileSystem.WriteAllBytes(datei_name, fstream.GetBuffer, False)
        End If
        byte_kennung_sichern()
    End Sub

    ''' <summary>
    ''' Saves axx_erste_zahl(1..layer_zulaessig) as a serialized byte array with element 0 left at
    ''' zero. byte_kennung_einladen recovers the count as the payload length minus 1. Each value
    ''' must fit in a Byte.
    ''' </summary>
    Public Sub byte_kennung_sichern()
        Dim CD1 As New SaveFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & binaer_name
            Dim ilen As Integer = Len(datei_name)
            ' The Mid statement overwrites only the last character of the shared datei_name, so
            ' "test.bin" is offered as "test.bi1". The shared name keeps this change even if the
            ' dialog is cancelled.
            Mid(datei_name, ilen, ilen) = "1"
            .FileName = datei_name
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.bi1"
            .Filter = "BI1-File (*.bi1)|*.bi1|All Files (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim data(layer_zulaessig) As Byte
        For k = 1 To layer_zulaessig
            data(k) = axx_erste_zahl(k)
        Next
        Dim binformat As New BinaryFormatter
        Dim fstream As New MemoryStream
        binformat.Serialize(fstream, data)
        My.Computer.FileSystem.WriteAllBytes(datei_name, fstream.GetBuffer, False)

    End Sub

    ''' <summary>
    ''' Writes one text line per layer: the layer's number from axx_erste_zahl, then its side²
    ''' pixels from BufferA, comma-separated and without spaces. Example for side 2: "7,0,255,12,3".
    ''' Setting einlesen_abbrechen to 1 stops the output after the lines already written.
    ''' </summary>
    Public Sub csv_sichern()
        Dim CD1 As New System.Windows.Forms.SaveFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .FileName = "test.csv"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.csv"
            If color_modus = 0 Then .Filter = "CSV-Gray (*.csv)|*.csv|CSV-Color (*.cs1)|*.cs1|Alle Dateien (*.*)|*.*" Else .Filter = "CSV-Color (*.cs1)|*.cs1|CSV-Gray (*.csv)|*.csv|Alle Dateien (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        ' Colour mode is reset from the filter picked. The colour filter (index 2 in gray mode,
        ' index 1 in colour mode) sets colour mode and chains into saving the B and C channels.
        Dim farbe_index As Integer = 2 - color_modus
        color_modus = 0
        If CD1.FilterIndex = farbe_index Then color_modus = 1
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        ' The StreamWriter replaces any existing file of that name.
        Dim sw As New StreamWriter(datei_name)
        Dim istart As Integer
        Dim ilayer As Integer
        Dim iz As Integer
        Dim [is] As Integer
        Dim stext As String
        Dim iprogress As Integer
        iprogress = 0
        For ilayer = 1 To layer_zulaessig
            iprogress = iprogress + 1
            If einlesen_abbrechen = 1 Then
                Exit For
            End If
            ' Layer L occupies BufferA from (L-1)·side²+1 to L·side². For example, layer 3 of side
            ' 28 covers 1569 to 2352.
            istart = (ilayer - 1) * (layer_dimension ^ 2)
            stext = ""
            For iz = 1 To layer_dimension
                For [is] = 1 To layer_dimension
                    istart = istart + 1
                    ' Str adds a leading space to non-negative numbers; the Replace below strips
                    ' those spaces.
                    stext = stext & Str(Int(BufferA(istart))) & ","
                Next
            Next
            stext = Str(axx_erste_zahl(ilayer)) & "," & stext
            Dim iblank As Integer
            iblank = Len(stext)
            ' Drops the trailing comma left by the pixel loop.
            stext = Mid(stext, 1, iblank - 1)
            stext = stext.Replace(" ", "")
            sw.WriteLine(stext)
        Next
        sw.Close()
        ' The colour choice continues the chain with the B channel, which in turn writes the C
        ' channel.
        If color_modus = 1 Then csv_sichern_color2()
    End Sub

    ''' <summary>
    ''' Writes BufferC to a .cs3 file in the same line format as csv_sichern. It is the last step of
    ''' the colour save chain.
    ''' </summary>
    Public Sub csv_sichern_color3()
        Dim CD1 As New System.Windows.Forms.SaveFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .FileName = "test.cs3"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.cs3"
            .Filter = "CS3-File (*.cs3)|*.cs3|Alle Dateien (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        Dim sw As New StreamWriter(datei_name)
        Dim istart As Integer
        Dim ilayer As Integer
        Dim iz As Integer
        Dim [is] As Integer
        Dim stext As String
        Dim iprogress As Integer
        iprogress = 0
        For ilayer = 1 To layer_zulaessig
            iprogress = iprogress + 1
            If einlesen_abbrechen = 1 Then
                Exit For
            End If
            istart = (ilayer - 1) * (layer_dimension ^ 2)
            stext = ""
            For iz = 1 To layer_dimension
                For [is] = 1 To layer_dimension
                    istart = istart + 1
                    stext = stext & Str(Int(BufferC(istart))) & ","
                Next
            Next
            stext = Str(axx_erste_zahl(ilayer)) & "," & stext
            Dim iblank As Integer
            iblank = Len(stext)
            stext = Mid(stext, 1, iblank - 1)
            stext = stext.Replace(" ", "")
            sw.WriteLine(stext)
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Writes BufferB to a .cs2 file in the same line format as csv_sichern, then asks for the .cs3
    ''' file.
    ''' </summary>
    Public Sub csv_sichern_color2()
        Dim CD1 As New System.Windows.Forms.SaveFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .FileName = "test.cs2"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.cs2"
            .Filter = "CS2-File (*.cs2)|*.cs2|Alle Dateien (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        Dim sw As New StreamWriter(datei_name)
        Dim istart As Integer
        Dim ilayer As Integer
        Dim iz As Integer
        Dim [is] As Integer
        Dim stext As String
        Dim iprogress As Integer
        iprogress = 0
        For ilayer = 1 To layer_zulaessig
            iprogress = iprogress + 1
            If einlesen_abbrechen = 1 Then
                Exit For
            End If
            istart = (ilayer - 1) * (layer_dimension ^ 2)
            stext = ""
            For iz = 1 To layer_dimension
                For [is] = 1 To layer_dimension
                    istart = istart + 1
                    stext = stext & Str(Int(BufferB(istart))) & ","
                Next
            Next
            stext = Str(axx_erste_zahl(ilayer)) & "," & stext
            Dim iblank As Integer
            iblank = Len(stext)
            stext = Mid(stext, 1, iblank - 1)
            stext = stext.Replace(" ", "")
            sw.WriteLine(stext)
        Next
        sw.Close()
        ' Reached only after the .cs2 file is written. Cancelling this routine's dialog ends the
        ' chain before the .cs3 step.
        csv_sichern_color3()
    End Sub

    ''' <summary>
    ''' Writes BufferA to a .cs1 file in the same line format as csv_sichern. Unlike csv_sichern it
    ''' does not chain to the other channels.
    ''' </summary>
    Public Sub csv_sichern_color1()
        Dim CD1 As New System.Windows.Forms.SaveFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .FileName = "test.cs1"
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.cs1"
            .Filter = "CS1-File (*.cs1)|*.cs1|Alle Dateien (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        Dim sw As New StreamWriter(datei_name)
        Dim istart As Integer
        Dim ilayer As Integer
        Dim iz As Integer
        Dim [is] As Integer
        Dim stext As String
        Dim iprogress As Integer
        iprogress = 0
        For ilayer = 1 To layer_zulaessig
            iprogress = iprogress + 1
            If einlesen_abbrechen = 1 Then
                Exit For
            End If
            istart = (ilayer - 1) * (layer_dimension ^ 2)
            stext = ""
            For iz = 1 To layer_dimension
                For [is] = 1 To layer_dimension
                    istart = istart + 1
                    stext = stext & Str(Int(BufferA(istart))) & ","
                Next
            Next
            stext = Str(axx_erste_zahl(ilayer)) & "," & stext
            Dim iblank As Integer
            iblank = Len(stext)
            stext = Mid(stext, 1, iblank - 1)
            stext = stext.Replace(" ", "")
            sw.WriteLine(stext)
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Reads a .cs3 file into BufferC, one layer per line. The text parser here is identical in
    ''' csv_einladen and csv_einladen_color1 and color2, which differ only in target buffer and
    ''' chaining. Each layer's number goes to axx_erste_zahl, and layer_zulaessig and
    ''' layer_dimension are reset from this file.
    ''' </summary>
    Public Sub csv_einladen_color3()
        Dim CD1 As New OpenFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "CSV-Dateien (*.cs3)|*.cs3|Alle Dateien (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim idummy As Integer
        Dim stext As String
        Dim ilen As Integer
        Dim k As Integer
        Dim i As Integer
        Dim istart As Integer
        Dim imax As Integer
        ' Collects every parsed value of the file in one running sequence, so LoadZoneCount is not
        ' reset between lines. Each field must be a number from 0 to 255 to fit in a Byte.
        Dim axx(100000000) As Byte
        LoadZoneCount = 0
        Dim layer_lesen As Integer
        layer_lesen = 0
        wert = 500
        layer_zulaessig = 0
100:    idummy = idummy + 1
        stext = sr.ReadLine
        ' The added leading comma gives the first field a comma before it too, so the backward
        ' scan finds every field the same way.
        stext = "," & stext
        layer_aktuell = idummy
        ilen = Len(stext)
        layer_lesen = layer_lesen + 1
        ' Adds one page per 1000 lines read, on top of the current layer_seite_gesamt, which is
        ' not reset here.
        If layer_lesen = 1000 Then
            layer_seite_gesamt = layer_seite_gesamt + 1
            layer_seite = 1
            layer_lesen = 0
        End If
        imax = ilen
        ' A line of 10 characters or fewer ends the read. End of file counts too, because ReadLine
        ' then returns Nothing and the text becomes a single comma. Example: three layer lines
        ' followed by the end of the file give layer_zulaessig = 3.
        If ilen <= 10 Then
            layer_zulaessig = idummy - 1
        Else
101:        istart = 0
            ' Scans from the right end toward the start. When the character before position i is a
            ' comma, the text from i to imax is parsed with Val, which stops at the next comma.
            ' imax then moves to that comma and the scan restarts, so fields are collected from
            ' last to first.
            For i = imax To 1 Step -1
                istart = istart + 1
                If i > 1 Then
                    If Mid(stext, i - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        axx(LoadZoneCount) = Val(Mid(stext, i, istart))
                        imax = i - 1
                        If imax > 1 Then GoTo 101
                    End If
                End If
            Next
            ' The leftmost field, the layer number, is parsed last and so sits at
            ' axx(LoadZoneCount).
            axx_erste_zahl(layer_aktuell) = axx(LoadZoneCount)

            ' The side is inferred from the first line's field count, pixels plus one number. For
            ' example, 785 keeps 28, 1025 gives 32, 2305 gives 48 and 4097 gives 64. Any count not
            ' matched stays at 28.
            If idummy = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            LoadZoneCount = LoadZoneCount - 1
            k = LoadZoneCount - layer_dimension * layer_dimension
            For i = LoadZoneCount To 1 Step -1
                k = k + 1
                BufferC(k) = axx(i)
            Next

            If layer_zulaessig = 0 Then GoTo 100
            If idummy < layer_zulaessig Then GoTo 100
        End If
        sr.Close()
        ' Points the display back at the first layer after loading.
        layer_aktuell = 1
    End Sub

    ''' <summary>
    ''' Reads a .cs2 file into BufferB with the same parser as csv_einladen_color3, then chains to
    ''' the .cs3 file.
    ''' </summary>
    Public Sub csv_einladen_color2()
        Dim CD1 As New OpenFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "CSV-Dateien (*.cs2)|*.cs2|Alle Dateien (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim idummy As Integer
        Dim stext As String
        Dim ilen As Integer
        Dim k As Integer
        Dim i As Integer
        Dim istart As Integer
        Dim imax As Integer
        Dim axx(100000000) As Byte
        LoadZoneCount = 0
        Dim layer_lesen As Integer
        layer_lesen = 0
        wert = 500
        layer_zulaessig = 0
100:    idummy = idummy + 1
        stext = sr.ReadLine
        stext = "," & stext
        layer_aktuell = idummy
        ilen = Len(stext)
        layer_lesen = layer_lesen + 1
        If layer_lesen = 1000 Then
            layer_seite_gesamt = layer_seite_gesamt + 1
            layer_seite = 1
            layer_lesen = 0
        End If
        imax = ilen
        If ilen <= 10 Then
            layer_zulaessig = idummy - 1
        Else
101:        istart = 0
            For i = imax To 1 Step -1
                istart = istart + 1
                If i > 1 Then
                    If Mid(stext, i - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        axx(LoadZoneCount) = Val(Mid(stext, i, istart))
                        imax = i - 1
                        If imax > 1 Then GoTo 101
                    End If
                End If
            Next
            axx_erste_zahl(layer_aktuell) = axx(LoadZoneCount)

            If idummy = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            LoadZoneCount = LoadZoneCount - 1
            k = LoadZoneCount - layer_dimension * layer_dimension
            For i = LoadZoneCount To 1 Step -1
                k = k + 1
                BufferB(k) = axx(i)
            Next

            If layer_zulaessig = 0 Then GoTo 100
            If idummy < layer_zulaessig Then GoTo 100
        End If
        sr.Close()
        layer_aktuell = 1
        csv_einladen_color3()
    End Sub

    ''' <summary>
    ''' Runs the day-count check with a fixed limit of 98. It rebuilds the key strings, calls
    ''' pixel_skalieren and pixel_berechnen, and compares mdatediff_datei and mdatediff_reg with the
    ''' limit. A count above the limit or below zero sets iabbruch; in demo mode Form4 is then
    ''' shown.
    ''' </summary>
    Public Sub pixel28x28_skalieren()
        idemo = 1
        itage_vorgabe = 98 'maximal
        KblCounter2 = 14
        idemo_ende = itage_vorgabe
        ' Must come before pixel_skalieren, which reads the registry through mk1, mk2 and mk3 set
        ' here.
        ReverseKeyStrings()
        pixel_skalieren((itage_vorgabe))
        pixel_berechnen((itage_vorgabe))
        Dim iabbruch As Integer = 0
        If (mdatediff_datei > itage_vorgabe) Or (mdatediff_reg > itage_vorgabe) Then iabbruch = 1
        If (mdatediff_datei < 0) Or (mdatediff_reg < 0) Then iabbruch = 1

        ' Starts from mdatediff_datei. If neither count is out of range, the larger count is
        ' taken. Example with limit 98: counts 10 and 40 give 40 and no flag, while 120 in either
        ' count sets the flag.
        itage_wird_genommen = Val(mdatediff_datei)
        If iabbruch = 0 Then
            itage_wird_genommen = Val(mdatediff_datei)

            If mdatediff_datei < mdatediff_reg Then itage_wird_genommen = Val(mdatediff_reg)
            If itage_wird_genommen > itage_vorgabe Then iabbruch = 1
        End If

        ' A value of exactly 1000 in mdatediff_datei ends the program at once through End.
        If mdatediff_datei = 1000 Then End
        If iabbruch = 1 And idemo = 1 Then Form4.Show()
    End Sub
    ''' <summary>
    ''' Stores the key path, two value names and a file path in reversed character order.
    ''' ReverseKeyStrings turns them into mk1, mk2, mk3 and mdate, so this routine must run first.
    ''' </summary>
    Public Sub SetRegistryKeyStrings()

        qb3 = "rekcufrehtom_rebmun-ipruoywonki"
        qb1 = "sgnitteS\tfosorciM\erawtfoS\RESU_TNERRUC_YEKH"
        qb2 = "1eulaVD3tceriD"
        qb3 = "2eulaVD3tceriD"
        qbdate = "tad.niw_ssalC_rsU\swodniW\tfosorciM\"
    End Sub

    ''' <summary>
    ''' Reads a .cs1 file into BufferA with the same parser as csv_einladen_color3, then chains to
    ''' the .cs2 file.
    ''' </summary>
    Public Sub csv_einladen_color1()
        Dim CD1 As New OpenFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "CS1-Dateien (*.cs1)|*.cs1|Alle Dateien (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim idummy As Integer
        Dim stext As String
        Dim ilen As Integer
        Dim k As Integer
        Dim i As Integer
        Dim istart As Integer
        Dim imax As Integer
        Dim axx(100000000) As Byte
        LoadZoneCount = 0
        Dim layer_lesen As Integer
        layer_lesen = 0
        wert = 500
        layer_zulaessig = 0
100:    idummy = idummy + 1
        stext = sr.ReadLine
        stext = "," & stext
        layer_aktuell = idummy
        ilen = Len(stext)
        layer_lesen = layer_lesen + 1
        If layer_lesen = 1000 Then
            layer_seite_gesamt = layer_seite_gesamt + 1
            layer_seite = 1
            layer_lesen = 0
        End If
        imax = ilen
        If ilen <= 10 Then
            layer_zulaessig = idummy - 1
        Else
101:        istart = 0
            For i = imax To 1 Step -1
                istart = istart + 1
                If i > 1 Then
                    If Mid(stext, i - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        axx(LoadZoneCount) = Val(Mid(stext, i, istart))
                        imax = i - 1
                        If imax > 1 Then GoTo 101
                    End If
                End If
            Next
            axx_erste_zahl(layer_aktuell) = axx(LoadZoneCount)

            If idummy = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            LoadZoneCount = LoadZoneCount - 1
            k = LoadZoneCount - layer_dimension * layer_dimension
            For i = LoadZoneCount To 1 Step -1
                k = k + 1
                BufferA(k) = axx(i)
            Next

            If layer_zulaessig = 0 Then GoTo 100
            If idummy < layer_zulaessig Then GoTo 100
        End If
        sr.Close()
        layer_aktuell = 1
        csv_einladen_color2()
    End Sub
    ''' <summary>
    ''' Divides the day count by KblCounter2 (14, as set in pixel28x28_skalieren) and rounds up to a
    ''' bucket from 1 to 7, with anything above 7 giving 8. Example: 40 / 14 = 2.86 gives 3, 98
    ''' gives 7 and 99 gives 8. It also sets Mu4, the divisor used in ComputeActivation, to 1.
    ''' </summary>
    Public Sub ComputeKblBucket()
        Dim litage As Single
        litage = itage_wird_genommen / KblCounter2
        KblCounter = 8
        Mu4 = 1
        If litage <= 1 Then KblCounter = 1
        If litage > 1 And litage <= 2 Then KblCounter = 2
        If litage > 2 And litage <= 3 Then KblCounter = 3
        If litage > 3 And litage <= 4 Then KblCounter = 4
        If litage > 4 And litage <= 5 Then KblCounter = 5
        If litage > 5 And litage <= 6 Then KblCounter = 6
        If litage > 6 And litage <= 7 Then KblCounter = 7
        KblCounter3 = itage_wird_genommen
    End Sub

    ''' <summary>
    ''' Only records the chosen picture path in datei_name and sets wert. The file itself is not
    ''' opened here, and the chosen filter is not read.
    ''' </summary>
    Public Sub bitmap_file_einladen()
        Dim CD1 As New OpenFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & "\Images\"
            .CheckFileExists = True
            .CheckPathExists = True

            If color_modus = 0 Then .Filter = "JPG-Gray (*.jpg)|*.jpg|JPG-Color (*.jpg)|*.jpg|All Files (*.*)|*.*" Else .Filter = "JPG-Color (*.jpg)|*.jpg|JPG-Gray (*.jpg)|*.jpg|All Files (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing
        wert = 1.0
    End Sub
    ''' <summary>
    ''' Reads two dates from the registry, a first date under mk2 and a last date under mk3. It
    ''' stores today as the new last date, keeps the first date (or today if none), and sets
    ''' mdatediff_reg to the days since the first date, at least 1.
    ''' </summary>
    Public Sub pixel_skalieren(ByVal itage)
        Dim sToday As String
        Dim stmp As String
        Dim dd As String
        Dim idummy As Integer
        sToday = CStr(Today())
        dd = My.Computer.Registry.GetValue(mk1, mk2, Nothing)
        stmp = My.Computer.Registry.GetValue(mk1, mk3, Nothing)
        If dd = "" Then dd = sToday
        idummy = 0

        ' DateDiff with "d" counts calendar-day boundaries, so the week arguments do not change
        ' the result.
        mdatediff_reg = DateDiff("d", stmp, sToday, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        ' A stored last date later than today makes the difference negative. The count is then set
        ' to 1000 and the registry is left unchanged.
        If mdatediff_reg < 0 Then mdatediff_reg = 1000 : Exit Sub

        My.Computer.Registry.SetValue(mk1, mk2, dd)
        My.Computer.Registry.SetValue(mk1, mk3, sToday)

        mdatediff_reg = DateDiff("d", dd, sToday, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        ' A first date of today counts as day 1 rather than 0.
        If mdatediff_reg = 0 Then mdatediff_reg = 1
    End Sub

    ''' <summary>
    ''' Copies each qb string first so the target already has the right length, since the Mid
    ''' statement cannot lengthen a string. Each character is then overwritten from the source's
    ''' end, so "abc" becomes "cba".
    ''' </summary>
    Public Sub ReverseKeyStrings()
        Dim i As Integer
        Dim idummy As Integer
        idummy = 0
        mk1 = qb1
        For i = Len(qb1) To 1 Step -1
            idummy = idummy + 1
            Mid(mk1, idummy, 1) = Mid(qb1, i, 1)
        Next
        idummy = 0
        mk2 = qb2
        For i = Len(qb2) To 1 Step -1
            idummy = idummy + 1
            Mid(mk2, idummy, 1) = Mid(qb2, i, 1)
        Next
        idummy = 0
        mk3 = qb3
        For i = Len(qb3) To 1 Step -1
            idummy = idummy + 1
            Mid(mk3, idummy, 1) = Mid(qb3, i, 1)
        Next
        idummy = 0
        mdate = qbdate
        For i = Len(qbdate) To 1 Step -1
            idummy = idummy + 1
            Mid(mdate, idummy, 1) = Mid(qbdate, i, 1)
        Next
    End Sub

    ''' <summary>
    ''' Reads a .csv gray file into BufferA with the same parser as csv_einladen_color3. In colour
    ''' mode it chains to the .cs2 and .cs3 loads, and each of those resets layer_zulaessig and
    ''' layer_dimension from its own file.
    ''' </summary>
    Public Sub csv_einladen()
        Dim CD1 As New OpenFileDialog
        With CD1
            .InitialDirectory = sAppPath1 & csv_name
            .CheckFileExists = True
            .CheckPathExists = True

            If color_modus = 0 Then .Filter = "CSV-Gray (*.csv)|*.csv|CSV-Color (*.cs1)|*.cs1|All Files (*.*)|*.*" Else .Filter = "CSV-Color (*.cs1)|*.cs1|CSV-Gray (*.csv)|*.csv|All Files (*.*)|*.*"
        End With
        Dim result = CD1.ShowDialog
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        datei_name = CD1.FileName
        CD1 = Nothing

        Dim dateienvar As New FileInfo(datei_name)
        Dim sr As New StreamReader(datei_name)
        Dim idummy As Integer
        Dim stext As String
        Dim ilen As Integer
        Dim k As Integer
        Dim i As Integer
        Dim istart As Integer
        Dim imax As Integer
        Dim axx(100000000) As Byte
        LoadZoneCount = 0
        Dim layer_lesen As Integer
        layer_lesen = 0
        wert = 500
        layer_zulaessig = 0
100:    idummy = idummy + 1
        stext = sr.ReadLine
        stext = "," & stext
        layer_aktuell = idummy
        ilen = Len(stext)
        layer_lesen = layer_lesen + 1
        If layer_lesen = 1000 Then
            layer_seite_gesamt = layer_seite_gesamt + 1
            layer_seite = 1
            layer_lesen = 0
        End If
        imax = ilen
        If ilen <= 10 Then
            layer_zulaessig = idummy - 1
        Else
101:        istart = 0
            For i = imax To 1 Step -1
                istart = istart + 1
                If i > 1 Then
                    If Mid(stext, i - 1, 1) = "," Then
                        LoadZoneCount = LoadZoneCount + 1
                        axx(LoadZoneCount) = Val(Mid(stext, i, istart))
                        imax = i - 1
                        If imax > 1 Then GoTo 101
                    End If
                End If
            Next
            axx_erste_zahl(layer_aktuell) = axx(LoadZoneCount)

            If idummy = 1 Then
                layer_dimension = 28
                If LoadZoneCount - 1024 < 3 And LoadZoneCount - 1024 > 0 Then layer_dimension = 32
                If LoadZoneCount - 2304 < 5 And LoadZoneCount - 2304 > 0 Then layer_dimension = 48
                If LoadZoneCount - 4096 < 10 And LoadZoneCount - 4096 > 0 Then layer_dimension = 64
            End If
            LoadZoneCount = LoadZoneCount - 1
            k = LoadZoneCount - layer_dimension * layer_dimension
            For i = LoadZoneCount To 1 Step -1
                k = k + 1
                BufferA(k) = axx(i)
            Next

            If layer_zulaessig = 0 Then GoTo 100
            If idummy < layer_zulaessig Then GoTo 100
        End If
        sr.Close()
        layer_aktuell = 1
        If color_modus = 1 Then csv_einladen_color2()
    End Sub

    ''' <summary>
    ''' Sums the digits of registration_code with position weights. Every digit adds itself; digits
    ''' 2, 4 and 6 also add digit × Mu2 / Mu4, and digits 1, 3 and 5 add digit × Mu3 / Mu4. Example
    ''' with Mu2 = 2, Mu3 = 3 and Mu4 = 1: code 12 gives (1 + 3) + (2 + 4) = 10.
    ''' </summary>
    Public Sub ComputeActivation()
        Dim icount As Integer
        icount = Len(registration_code)
        activation = 0
        ' A code equal to 0 leaves activation at 0.
        If registration_code <> 0 Then
            Dim schl As String
            Dim i As Integer
            For i = 1 To icount
                schl = Mid(registration_code, i, 1)
                ' Option Strict Off converts the one-character string to a number here, so a
                ' non-digit character raises a conversion error.
                activation = activation + schl
                If i = 2 Or i = 4 Or i = 6 Then
                    activation = activation + ((schl * Mu2) / Mu4)
                End If
                If i = 1 Or i = 3 Or i = 5 Then
                    activation = activation + ((schl * Mu3) / Mu4)
                End If
            Next
        End If
    End Sub

End Module
