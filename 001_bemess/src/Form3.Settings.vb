' Loads and saves this form's display settings as a plain text file of 32 lines, one value per
' line, either setting.col in the program's base folder or a file picked in a dialog.
' setting_einladen reads the lines back into checkboxes, color labels, combo boxes and a text box.
' For each color it turns the English or German name into a number and hands it, with a slot
' number, through the shared fields wertc and wert_1 to Form5.farben_converter. setting_erzeugen
' writes the same controls in the same order. The dialog methods store the chosen path in
' setting_name and set wert to 10, so the next load or save uses that path once and then resets
' wert to 0.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class Form3
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each value's meaning comes only from its position in the file, so a file written in another
    ''' order shifts every later value into the wrong control. A checkbox line unchecks its box only
    ''' when it is exactly "0"; any other text, including an empty line, checks it.
    ''' </summary>
    Public Sub setting_einladen()
        Dim datei As String
        ' sAppPath1 is also the starting folder of both dialogs below; the datei concatenation
        ' relies on BaseDirectory ending with a path separator.
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ' Errors before the reader exists jump to fehler1, past reader.Close, so a missing or
        ' unreadable file leaves every control unchanged and the method returns without a message.
        On Error GoTo fehler1
        ' Mid(sAppPath1, 1, 1) takes the drive letter, e.g. "C" from "C:\Prog\"; ChDrive and ChDir
        ' then make the base folder the process-wide current directory, which also affects
        ' relative paths used anywhere else.
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        Dim readStr As Integer = 0
        datei = sapppath1_haupt & "setting.col"
        ' wert = 10 is a one-shot flag set by setting_datei_mit_dialog_einladen; clearing it here
        ' means the next call without the dialog falls back to setting.col.
        If wert = 10 Then
            datei = setting_name
            wert = 0
        End If
        Dim file As New System.IO.FileInfo(datei)
        ' StreamReader defaults to UTF-8 and StreamWriter in setting_erzeugen writes UTF-8, so
        ' names such as "Grün" survive a save and reload.
        Dim reader As New System.IO.StreamReader(datei)
        ' Once the reader is open, an error jumps to fehler, which closes it.
        On Error GoTo fehler
        Dim linz As String
        linz = reader.ReadLine()
        ' First value: the flag for CheckBox1; each of the seven flagged colors is stored as a
        ' flag line followed by a name line.
        If linz = "0" Then CheckBox1.Checked = False Else CheckBox1.Checked = True
        ' The label keeps the raw name as read, so saving writes back the same text in whichever
        ' language it was stored.
        Label64.Text = reader.ReadLine() 'farbe_l1
        ' wert_1 is the slot passed along with wertc; the seven flagged colors use slots 8 to 14
        ' and the seven unflagged ones further down use 1 to 7.
        wert_1 = 8
        ' Maps an English name to 1 to 9. A name that matches nothing leaves wertc at its previous
        ' value, which is then passed on: "Purple" read after "Blue" still gives 5.
        If Label64.Text = "Red" Then wertc = 1
        If Label64.Text = "Yellow" Then wertc = 2
        If Label64.Text = "Green" Then wertc = 3
        If Label64.Text = "Light Blue" Then wertc = 4
        If Label64.Text = "Blue" Then wertc = 5
        If Label64.Text = "Cyan" Then wertc = 6
        If Label64.Text = "Black" Then wertc = 7
        If Label64.Text = "Gray" Then wertc = 8
        If Label64.Text = "White" Then wertc = 9

        ' German names map to the same numbers, so "Rot" and "Red" both give 1; "Cyan" appears in
        ' both lists and matches twice with the same result.
        If Label64.Text = "Rot" Then wertc = 1
        If Label64.Text = "Gelb" Then wertc = 2
        If Label64.Text = "Grün" Then wertc = 3
        If Label64.Text = "Hellblau" Then wertc = 4
        If Label64.Text = "Blau" Then wertc = 5
        If Label64.Text = "Cyan" Then wertc = 6
        If Label64.Text = "Schwarz" Then wertc = 7
        If Label64.Text = "Grau" Then wertc = 8
        If Label64.Text = "Weiss" Then wertc = 9
        ' wert_1 and wertc are both assigned before this call, and the same read, assign, call
        ' sequence repeats for every one of the fourteen colors.
        Form5.farben_converter()
        linz = reader.ReadLine()
        ' Third and fourth values: CheckBox6 and the color for slot 9.
        If linz = "0" Then CheckBox6.Checked = False Else CheckBox6.Checked = True
        Label65.Text = reader.ReadLine() 'farbe_l2
        wert_1 = 9
        If Label65.Text = "Red" Then wertc = 1
        If Label65.Text = "Yellow" Then wertc = 2
        If Label65.Text = "Green" Then wertc = 3
        If Label65.Text = "Light Blue" Then wertc = 4
        If Label65.Text = "Blue" Then wertc = 5
        If Label65.Text = "Cyan" Then wertc = 6
        If Label65.Text = "Black" Then wertc = 7
        If Label65.Text = "Gray" Then wertc = 8
        If Label65.Text = "White" Then wertc = 9

        If Label65.Text = "Rot" Then wertc = 1
        If Label65.Text = "Gelb" Then wertc = 2
        If Label65.Text = "Grün" Then wertc = 3
        If Label65.Text = "Hellblau" Then wertc = 4
        If Label65.Text = "Blau" Then wertc = 5
        If Label65.Text = "Cyan" Then wertc = 6
        If Label65.Text = "Schwarz" Then wertc = 7
        If Label65.Text = "Grau" Then wertc = 8
        If Label65.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        linz = reader.ReadLine()
        ' Fifth and sixth values, slot 10; the remaining flagged pairs continue with slots 11, 12,
        ' 13 and 14.
        If linz = "0" Then CheckBox14.Checked = False Else CheckBox14.Checked = True
        Label66.Text = reader.ReadLine() 'farbe_bh_m
        wert_1 = 10
        If Label66.Text = "Red" Then wertc = 1
        If Label66.Text = "Yellow" Then wertc = 2
        If Label66.Text = "Green" Then wertc = 3
        If Label66.Text = "Light Blue" Then wertc = 4
        If Label66.Text = "Blue" Then wertc = 5
        If Label66.Text = "Cyan" Then wertc = 6
        If Label66.Text = "Black" Then wertc = 7
        If Label66.Text = "Gray" Then wertc = 8
        If Label66.Text = "White" Then wertc = 9

        If Label66.Text = "Rot" Then wertc = 1
        If Label66.Text = "Gelb" Then wertc = 2
        If Label66.Text = "Grün" Then wertc = 3
        If Label66.Text = "Hellblau" Then wertc = 4
        If Label66.Text = "Blau" Then wertc = 5
        If Label66.Text = "Cyan" Then wertc = 6
        If Label66.Text = "Schwarz" Then wertc = 7
        If Label66.Text = "Grau" Then wertc = 8
        If Label66.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox15.Checked = False Else CheckBox15.Checked = True
        Label67.Text = reader.ReadLine() 'farbe_bh_o
        wert_1 = 11
        If Label67.Text = "Red" Then wertc = 1
        If Label67.Text = "Yellow" Then wertc = 2
        If Label67.Text = "Green" Then wertc = 3
        If Label67.Text = "Light Blue" Then wertc = 4
        If Label67.Text = "Blue" Then wertc = 5
        If Label67.Text = "Cyan" Then wertc = 6
        If Label67.Text = "Black" Then wertc = 7
        If Label67.Text = "Gray" Then wertc = 8
        If Label67.Text = "White" Then wertc = 9

        If Label67.Text = "Rot" Then wertc = 1
        If Label67.Text = "Gelb" Then wertc = 2
        If Label67.Text = "Grün" Then wertc = 3
        If Label67.Text = "Hellblau" Then wertc = 4
        If Label67.Text = "Blau" Then wertc = 5
        If Label67.Text = "Cyan" Then wertc = 6
        If Label67.Text = "Schwarz" Then wertc = 7
        If Label67.Text = "Grau" Then wertc = 8
        If Label67.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox11.Checked = False Else CheckBox11.Checked = True
        Label68.Text = reader.ReadLine() 'farbe_bs
        wert_1 = 12
        If Label68.Text = "Red" Then wertc = 1
        If Label68.Text = "Yellow" Then wertc = 2
        If Label68.Text = "Green" Then wertc = 3
        If Label68.Text = "Light Blue" Then wertc = 4
        If Label68.Text = "Blue" Then wertc = 5
        If Label68.Text = "Cyan" Then wertc = 6
        If Label68.Text = "Black" Then wertc = 7
        If Label68.Text = "Gray" Then wertc = 8
        If Label68.Text = "White" Then wertc = 9

        If Label68.Text = "Rot" Then wertc = 1
        If Label68.Text = "Gelb" Then wertc = 2
        If Label68.Text = "Grün" Then wertc = 3
        If Label68.Text = "Hellblau" Then wertc = 4
        If Label68.Text = "Blau" Then wertc = 5
        If Label68.Text = "Cyan" Then wertc = 6
        If Label68.Text = "Schwarz" Then wertc = 7
        If Label68.Text = "Grau" Then wertc = 8
        If Label68.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox12.Checked = False Else CheckBox12.Checked = True
        Label69.Text = reader.ReadLine() 'farbe_as
        wert_1 = 13
        If Label69.Text = "Red" Then wertc = 1
        If Label69.Text = "Yellow" Then wertc = 2
        If Label69.Text = "Green" Then wertc = 3
        If Label69.Text = "Light Blue" Then wertc = 4
        If Label69.Text = "Blue" Then wertc = 5
        If Label69.Text = "Cyan" Then wertc = 6
        If Label69.Text = "Black" Then wertc = 7
        If Label69.Text = "Gray" Then wertc = 8
        If Label69.Text = "White" Then wertc = 9

        If Label69.Text = "Rot" Then wertc = 1
        If Label69.Text = "Gelb" Then wertc = 2
        If Label69.Text = "Grün" Then wertc = 3
        If Label69.Text = "Hellblau" Then wertc = 4
        If Label69.Text = "Blau" Then wertc = 5
        If Label69.Text = "Cyan" Then wertc = 6
        If Label69.Text = "Schwarz" Then wertc = 7
        If Label69.Text = "Grau" Then wertc = 8
        If Label69.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox13.Checked = False Else CheckBox13.Checked = True
        Label70.Text = reader.ReadLine() ' farbe_bl
        ' Slot 14 is the last flagged color; after it come flags and font names without any color
        ' conversion.
        wert_1 = 14
        If Label70.Text = "Red" Then wertc = 1
        If Label70.Text = "Yellow" Then wertc = 2
        If Label70.Text = "Green" Then wertc = 3
        If Label70.Text = "Light Blue" Then wertc = 4
        If Label70.Text = "Blue" Then wertc = 5
        If Label70.Text = "Cyan" Then wertc = 6
        If Label70.Text = "Black" Then wertc = 7
        If Label70.Text = "Gray" Then wertc = 8
        If Label70.Text = "White" Then wertc = 9

        If Label70.Text = "Rot" Then wertc = 1
        If Label70.Text = "Gelb" Then wertc = 2
        If Label70.Text = "Grün" Then wertc = 3
        If Label70.Text = "Hellblau" Then wertc = 4
        If Label70.Text = "Blau" Then wertc = 5
        If Label70.Text = "Cyan" Then wertc = 6
        If Label70.Text = "Schwarz" Then wertc = 7
        If Label70.Text = "Grau" Then wertc = 8
        If Label70.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox4.Checked = False Else CheckBox4.Checked = True
        ' Values 15 and 16 are CheckBox4 and the ComboBox8 text, followed by flags for CheckBox3
        ' and CheckBox2.
        Me.ComboBox8.Text = reader.ReadLine() 'schriftart_dim

        linz = reader.ReadLine()
        If linz = "0" Then CheckBox3.Checked = False Else CheckBox3.Checked = True

        linz = reader.ReadLine()
        If linz = "0" Then CheckBox2.Checked = False Else CheckBox2.Checked = True

        ' Value 19 is the ComboBox11 text, then three flags for CheckBox5, CheckBox7 and
        ' CheckBox8, ending at value 22.
        Me.ComboBox11.Text = reader.ReadLine() 'schriftart_bem
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox5.Checked = False Else CheckBox5.Checked = True
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox7.Checked = False Else CheckBox7.Checked = True
        linz = reader.ReadLine()
        If linz = "0" Then CheckBox8.Checked = False Else CheckBox8.Checked = True
        ' From here seven colors follow with no flag lines between them, values 23 to 29, using
        ' slots 1 to 7 in file order.
        Label13.Text = reader.ReadLine() 'farbe_puffer
        wert_1 = 1
        If Label13.Text = "Red" Then wertc = 1
        If Label13.Text = "Yellow" Then wertc = 2
        If Label13.Text = "Green" Then wertc = 3
        If Label13.Text = "Light Blue" Then wertc = 4
        If Label13.Text = "Blue" Then wertc = 5
        If Label13.Text = "Cyan" Then wertc = 6
        If Label13.Text = "Black" Then wertc = 7
        If Label13.Text = "Gray" Then wertc = 8
        If Label13.Text = "White" Then wertc = 9

        If Label13.Text = "Rot" Then wertc = 1
        If Label13.Text = "Gelb" Then wertc = 2
        If Label13.Text = "Grün" Then wertc = 3
        If Label13.Text = "Hellblau" Then wertc = 4
        If Label13.Text = "Blau" Then wertc = 5
        If Label13.Text = "Cyan" Then wertc = 6
        If Label13.Text = "Schwarz" Then wertc = 7
        If Label13.Text = "Grau" Then wertc = 8
        If Label13.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        Label58.Text = reader.ReadLine() 'farbe_dreieck_a
        wert_1 = 2
        If Label58.Text = "Red" Then wertc = 1
        If Label58.Text = "Yellow" Then wertc = 2
        If Label58.Text = "Green" Then wertc = 3
        If Label58.Text = "Light Blue" Then wertc = 4
        If Label58.Text = "Blue" Then wertc = 5
        If Label58.Text = "Cyan" Then wertc = 6
        If Label58.Text = "Black" Then wertc = 7
        If Label58.Text = "Gray" Then wertc = 8
        If Label58.Text = "White" Then wertc = 9

        If Label58.Text = "Rot" Then wertc = 1
        If Label58.Text = "Gelb" Then wertc = 2
        If Label58.Text = "Grün" Then wertc = 3
        If Label58.Text = "Hellblau" Then wertc = 4
        If Label58.Text = "Blau" Then wertc = 5
        If Label58.Text = "Cyan" Then wertc = 6
        If Label58.Text = "Schwarz" Then wertc = 7
        If Label58.Text = "Grau" Then wertc = 8
        If Label58.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        Label59.Text = reader.ReadLine() 'farbe_dreieck_fuellen
        wert_1 = 3
        If Label59.Text = "Red" Then wertc = 1
        If Label59.Text = "Yellow" Then wertc = 2
        If Label59.Text = "Green" Then wertc = 3
        If Label59.Text = "Light Blue" Then wertc = 4
        If Label59.Text = "Blue" Then wertc = 5
        If Label59.Text = "Cyan" Then wertc = 6
        If Label59.Text = "Black" Then wertc = 7
        If Label59.Text = "Gray" Then wertc = 8
        If Label59.Text = "White" Then wertc = 9

        If Label59.Text = "Rot" Then wertc = 1
        If Label59.Text = "Gelb" Then wertc = 2
        If Label59.Text = "Grün" Then wertc = 3
        If Label59.Text = "Hellblau" Then wertc = 4
        If Label59.Text = "Blau" Then wertc = 5
        If Label59.Text = "Cyan" Then wertc = 6
        If Label59.Text = "Schwarz" Then wertc = 7
        If Label59.Text = "Grau" Then wertc = 8
        If Label59.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        Label60.Text = reader.ReadLine() 'farbe_rahmen
        wert_1 = 4
        If Label60.Text = "Red" Then wertc = 1
        If Label60.Text = "Yellow" Then wertc = 2
        If Label60.Text = "Green" Then wertc = 3
        If Label60.Text = "Light Blue" Then wertc = 4
        If Label60.Text = "Blue" Then wertc = 5
        If Label60.Text = "Cyan" Then wertc = 6
        If Label60.Text = "Black" Then wertc = 7
        If Label60.Text = "Gray" Then wertc = 8
        If Label60.Text = "White" Then wertc = 9

        If Label60.Text = "Rot" Then wertc = 1
        If Label60.Text = "Gelb" Then wertc = 2
        If Label60.Text = "Grün" Then wertc = 3
        If Label60.Text = "Hellblau" Then wertc = 4
        If Label60.Text = "Blau" Then wertc = 5
        If Label60.Text = "Cyan" Then wertc = 6
        If Label60.Text = "Schwarz" Then wertc = 7
        If Label60.Text = "Grau" Then wertc = 8
        If Label60.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        Label61.Text = reader.ReadLine() 'farbe_untergrund
        wert_1 = 5
        If Label61.Text = "Red" Then wertc = 1
        If Label61.Text = "Yellow" Then wertc = 2
        If Label61.Text = "Green" Then wertc = 3
        If Label61.Text = "Light Blue" Then wertc = 4
        If Label61.Text = "Blue" Then wertc = 5
        If Label61.Text = "Cyan" Then wertc = 6
        If Label61.Text = "Black" Then wertc = 7
        If Label61.Text = "Gray" Then wertc = 8
        If Label61.Text = "White" Then wertc = 9

        If Label61.Text = "Rot" Then wertc = 1
        If Label61.Text = "Gelb" Then wertc = 2
        If Label61.Text = "Grün" Then wertc = 3
        If Label61.Text = "Hellblau" Then wertc = 4
        If Label61.Text = "Blau" Then wertc = 5
        If Label61.Text = "Cyan" Then wertc = 6
        If Label61.Text = "Schwarz" Then wertc = 7
        If Label61.Text = "Grau" Then wertc = 8
        If Label61.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        Label62.Text = reader.ReadLine() 'farbe_ursprung
        wert_1 = 6
        If Label62.Text = "Red" Then wertc = 1
        If Label62.Text = "Yellow" Then wertc = 2
        If Label62.Text = "Green" Then wertc = 3
        If Label62.Text = "Light Blue" Then wertc = 4
        If Label62.Text = "Blue" Then wertc = 5
        If Label62.Text = "Cyan" Then wertc = 6
        If Label62.Text = "Black" Then wertc = 7
        If Label62.Text = "Gray" Then wertc = 8
        If Label62.Text = "White" Then wertc = 9

        If Label62.Text = "Rot" Then wertc = 1
        If Label62.Text = "Gelb" Then wertc = 2
        If Label62.Text = "Grün" Then wertc = 3
        If Label62.Text = "Hellblau" Then wertc = 4
        If Label62.Text = "Blau" Then wertc = 5
        If Label62.Text = "Cyan" Then wertc = 6
        If Label62.Text = "Schwarz" Then wertc = 7
        If Label62.Text = "Grau" Then wertc = 8
        If Label62.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        Label63.Text = reader.ReadLine() 'farbe_extreme
        wert_1 = 7
        If Label63.Text = "Red" Then wertc = 1
        If Label63.Text = "Yellow" Then wertc = 2
        If Label63.Text = "Green" Then wertc = 3
        If Label63.Text = "Light Blue" Then wertc = 4
        If Label63.Text = "Blue" Then wertc = 5
        If Label63.Text = "Cyan" Then wertc = 6
        If Label63.Text = "Black" Then wertc = 7
        If Label63.Text = "Gray" Then wertc = 8
        If Label63.Text = "White" Then wertc = 9

        If Label63.Text = "Rot" Then wertc = 1
        If Label63.Text = "Gelb" Then wertc = 2
        If Label63.Text = "Grün" Then wertc = 3
        If Label63.Text = "Hellblau" Then wertc = 4
        If Label63.Text = "Blau" Then wertc = 5
        If Label63.Text = "Cyan" Then wertc = 6
        If Label63.Text = "Schwarz" Then wertc = 7
        If Label63.Text = "Grau" Then wertc = 8
        If Label63.Text = "Weiss" Then wertc = 9
        Form5.farben_converter()
        ' If reading the size line raises an error, control goes to fehler with textgroesse left
        ' at 5.
        textgroesse = 5
        ' A file that ends early does not raise an error, because ReadLine then returns Nothing.
        ' The remaining fields become empty and their Val results become 0.
        Me.TextBox2.Text = reader.ReadLine() 'textgroesse
        ' Val reads the leading numeric text: "12" gives 12, "8.5 pt" gives 8.5, and empty or
        ' "abc" gives 0.
        textgroesse = Val(Me.TextBox2.Text)

        ' Values 31 and 32: the ComboBox12 text and the ComboBox13 text, whose number becomes
        ' ilast just as setting_erzeugen sets it after saving.
        Me.ComboBox12.Text = reader.ReadLine() 'bezeichnung
        Me.ComboBox13.Text = reader.ReadLine()
        ilast = Val(Me.ComboBox13.Text)
' Normal completion also falls through this label, so the reader is closed on both the success and
' the error path.
fehler:
        reader.Close()
' Jumps here come only from failures before the reader was opened, so there is nothing to close.
fehler1:
    End Sub


    ''' <summary>
    ''' Writes the settings in exactly the order setting_einladen reads them. wert = 10 writes to
    ''' the file named in setting_name instead of setting.col.
    ''' </summary>
    Public Sub setting_erzeugen()
        Dim datei As String
        ' Same path setup as setting_einladen, but with no On Error, so a failure to change
        ' folders or create the file raises to the caller.
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        datei = sapppath1_haupt & "setting.col"
        If wert = 10 Then
            datei = setting_name
            wert = 0
        End If
        ' This constructor creates the file or overwrites an existing one; nothing is appended to
        ' old content.
        Dim writer As New System.IO.StreamWriter(datei)
        ' IIf returns an Object, and under Option Strict Off WriteLine writes it as the string "1"
        ' or "0", the exact value the loader tests.
        writer.WriteLine(IIf(CheckBox1.Checked, "1", "0"))
        writer.WriteLine(Label64.Text)
        writer.WriteLine(IIf(CheckBox6.Checked, "1", "0"))
        writer.WriteLine(Label65.Text)
        writer.WriteLine(IIf(CheckBox14.Checked, "1", "0"))
        writer.WriteLine(Label66.Text)
        writer.WriteLine(IIf(CheckBox15.Checked, "1", "0"))
        writer.WriteLine(Label67.Text)
        writer.WriteLine(IIf(CheckBox11.Checked, "1", "0"))
        writer.WriteLine(Label68.Text)
        writer.WriteLine(IIf(CheckBox12.Checked, "1", "0"))
        writer.WriteLine(Label69.Text)
        writer.WriteLine(IIf(CheckBox13.Checked, "1", "0"))
        writer.WriteLine(Label70.Text)
        writer.WriteLine(IIf(CheckBox4.Checked, "1", "0"))
        ' A flag and a font name, then two flags, the font name and three flags, matching values
        ' 15 to 22 of the loader.
        writer.WriteLine(ComboBox8.Text)
        writer.WriteLine(IIf(CheckBox3.Checked, "1", "0"))
        writer.WriteLine(IIf(CheckBox2.Checked, "1", "0"))
        writer.WriteLine(ComboBox11.Text)
        writer.WriteLine(IIf(CheckBox5.Checked, "1", "0"))
        writer.WriteLine(IIf(CheckBox7.Checked, "1", "0"))
        writer.WriteLine(IIf(CheckBox8.Checked, "1", "0"))
        ' The seven unflagged colors go out as consecutive lines, read back into slots 1 to 7.
        writer.WriteLine(Label13.Text)
        writer.WriteLine(Label58.Text)
        writer.WriteLine(Label59.Text)
        writer.WriteLine(Label60.Text)
        writer.WriteLine(Label61.Text)
        writer.WriteLine(Label62.Text)
        writer.WriteLine(Label63.Text)
        ' The size is written as raw text; the loader runs Val on it, so non-numeric text reloads
        ' as size 0.
        writer.WriteLine(TextBox2.Text)
        writer.WriteLine(ComboBox12.Text)
        writer.WriteLine(ComboBox13.Text)
        ' Closing flushes the buffered lines to disk; until then the file may be incomplete.
        writer.Close()
        ' ilast is recomputed from ComboBox13 so it matches what was just saved, as the loader
        ' does after reading.
        ilast = Val(ComboBox13.Text)
    End Sub

    ''' <summary>
    ''' Lets the user pick a .col file and loads it through setting_einladen.
    ''' </summary>
    Public Sub setting_datei_mit_dialog_einladen()
        OpenFileDialog1.InitialDirectory = sAppPath1
        ' The dialog rejects names that do not exist; if the file disappears before reading,
        ' setting_einladen still exits without a message.
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.Filter = "Legende (*.col)|*.col|Alle Dateien (*.*)|*.*"
        ' Cancel returns before setting_name and wert change, so a later plain load still uses
        ' setting.col.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        setting_name = OpenFileDialog1.FileName
        ' wert = 10 routes setting_einladen to setting_name, and that method clears wert again.
        wert = 10
        Call setting_einladen()
    End Sub

    ''' <summary>
    ''' Lets the user pick a target file and saves the current settings through setting_erzeugen.
    ''' </summary>
    Public Sub setting_datei_mit_dialog_sichern()
        SaveFileDialog1.InitialDirectory = sAppPath1
        ' DefaultExt adds the extension when the user types a bare name, so "mine" is saved as
        ' "mine.col".
        SaveFileDialog1.DefaultExt = "col"
        SaveFileDialog1.Filter = "Legende (*.col)|*.col|Alle Dateien (*.*)|*.*"
        ' Cancel leaves setting_name and wert untouched.
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        setting_name = SaveFileDialog1.FileName
        ' As with loading, setting_erzeugen consumes wert = 10 and resets it to 0.
        wert = 10
        Call setting_erzeugen()
    End Sub
End Class
