' Loads and saves the form's settings files and starts the external tools (the DXF converter, the
' FEM solver, a CAD program and a text editor). pfade.dat, bemess.txt and default.txt each have a
' fixed line order that is shared by one writer and one reader method, so a field added on one
' side must go to the same position on the other. Many methods first switch drive and directory to
' the application's base directory, so relative names such as pfade.dat, dxf1, jobfile, means.tmp
' and the tool executables resolve there. The shared variable wert picks which file a launcher
' passes, and GetShortPathname turns paths into short names before they reach the external
' programs.
Option Strict Off
Option Explicit On

Partial Public Class Form3
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills four combo boxes and two text boxes from default.txt and skips the label line that
    ''' follows each value. The label fehler is reached after a normal read, after any error and
    ''' when the file is missing, so setting_einladen runs in every case.
    ''' </summary>
    Sub default_einladen()
        Dim datei As String
        Dim name1 As String
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        On Error GoTo fehler
        ' ChDrive takes the first character of the base directory, e.g. "C" from "C:\bemess\", and
        ' it runs before ChDir so that later relative names resolve in the program folder.
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1

        Dim inhalt As Integer
        inhalt = 0

        datei = sapppath1_haupt & "default.txt"
        If Dir(datei) = "" Then
            GoTo fehler
        End If

        Dim meinInfo As New System.IO.FileInfo(datei)
        Dim objReader As New System.IO.StreamReader(datei)

        ' The first three lines are the form title and two labels written by default_erzeugen.
        ' They are read and discarded.
        name1 = objReader.ReadLine 'holzbau
        name1 = objReader.ReadLine 'druckspannung
        name1 = objReader.ReadLine 'schubspannung
        ComboBox4.Text = objReader.ReadLine 'holz 1
        name1 = objReader.ReadLine 'holz 1
        ComboBox6.Text = objReader.ReadLine 'holz 2
        name1 = objReader.ReadLine 'holz 2
        ComboBox5.Text = objReader.ReadLine 'holz 3
        name1 = objReader.ReadLine 'holz 3
        TextBox14.Text = objReader.ReadLine 'deckung oben balken
        name1 = objReader.ReadLine 'deckung oben balken
        ComboBox9.Text = objReader.ReadLine 'deckung unten balken
        name1 = objReader.ReadLine 'deckung unten balken
        ComboBox7.Text = objReader.ReadLine 'beton
        name1 = objReader.ReadLine 'beton
        TextBox13.Text = objReader.ReadLine 'deckung unten stuetze
        name1 = objReader.ReadLine 'deckung unten stuetze
        ComboBox10.Text = objReader.ReadLine 'deckung oben stuetze
        ' The label line after ComboBox10 is left unread.
        objReader.Close()
fehler:
        setting_einladen()


    End Sub
    ''' <summary>
    ''' Restores the file paths, the tool programs and the language setting from pfade.dat, in the
    ''' order that pfad_datei_erzeugen writes them. Any error, including a missing file, shows a
    ''' message and ends the whole application through End.
    ''' </summary>
    Sub pfade_einladen()
        Dim datei As String
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        On Error GoTo fehler
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1

        Dim inhalt As Integer
        inhalt = 0

        datei = sapppath1_haupt & "pfade.dat"
        If Dir(datei) = "" Then
            GoTo fehler
        End If

        Dim meinInfo As New System.IO.FileInfo(datei)
        Dim objReader As New System.IO.StreamReader(datei)

        TextBox8.Text = objReader.ReadLine 'element driver
        Text1.Text = objReader.ReadLine 'struktur datei
        Text2.Text = objReader.ReadLine 'drucker datei
        Text4.Text = objReader.ReadLine 'dxf-datei
        ' The three program paths are kept in shared variables and also shown in TextBox4,
        ' TextBox1 and TextBox5.
        name_meansv11 = objReader.ReadLine 'fem- system
        name_cadsystem = objReader.ReadLine 'cad-system
        name_editor = objReader.ReadLine 'texteditor
        TextBox4.Text = name_meansv11 'fem-system
        TextBox1.Text = name_cadsystem 'cad-system
        TextBox5.Text = name_editor 'texteditor
        TextBox15.Text = objReader.ReadLine 'externes system
        TextBox16.Text = objReader.ReadLine 'textdatei
        TextBox17.Text = objReader.ReadLine 'strukturdatei
        Dim zahl As String
        ' The last line was written with Str, which puts a blank before a non-negative number,
        ' e.g. " 2". Val skips that blank and gives 2.
        zahl = objReader.ReadLine
        language = Val(zahl)
        objReader.Close()
        Exit Sub

fehler:
        MsgBox("Read-Error in pfade.dat")
        End
    End Sub

    ''' <summary>
    ''' Sets built-in defaults for covers, grades, load factors, shell thickness and tool paths. The
    ''' covers are stored as fractions, e.g. 2.5 / 100 = 0.025. element_typ takes whatever meansdxf
    ''' holds at the time of the call, and the load values are kept as strings.
    ''' </summary>
    Sub bemess_voreinstellungen()
        d_stuetze = 0.03
        d_wand = 0.02
        du_balken = 0.03
        do_balken = 0.03
        betondeckung_oben = 2.5 / 100
        betondeckung_unten = 2.5 / 100
        beton1 = 25
        betonstahl = 500
        d_wand = 0.02
        du_balken = 0.03
        do_balken = 0.03
        element_typ = meansdxf
        beiwert_staendige_lasten = "1.35"
        beiwert_veraenderliche_lasten = "1.50"
        staendige_lasten = "3"
        schalendicke = 18 / 100
        notepad_pfad = "C:\Windows\Notepad.exe"
        cad_system = "C:\Program Files\QCAD\qcad.exe"
        fem_system = ""
    End Sub


    ''' <summary>
    ''' Copies the path text boxes into the shared variables, then writes 15 lines to bemess.txt in
    ''' the order that bemess_einladen reads them. The StreamWriter overwrites any existing file.
    ''' There is no error handler, so a failed write propagates to the caller.
    ''' </summary>
    Public Sub bemess_txt_sichern()
        Dim datei As String
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        Dim inhalt As Integer
        inhalt = 0
        datei = sapppath1_haupt & "bemess.txt"
        Dim meinInfo As New System.IO.FileInfo(datei)
        Dim objWriter As New System.IO.StreamWriter(datei)
        meansstruktur = Text1.Text
        meansprinter = Text2.Text
        meansdxf = Text4.Text
        element_typ = TextBox8.Text
        cad_system = TextBox1.Text
        fem_system = TextBox4.Text
        objWriter.WriteLine(meansstruktur)
        objWriter.WriteLine(meansprinter)
        objWriter.WriteLine(meansdxf)
        objWriter.WriteLine(element_typ)
        objWriter.WriteLine(beton1)
        objWriter.WriteLine(betonstahl)
        objWriter.WriteLine(schalendicke)
        objWriter.WriteLine(betondeckung_unten)
        objWriter.WriteLine(betondeckung_oben)
        objWriter.WriteLine(staendige_lasten)
        objWriter.WriteLine(beiwert_staendige_lasten)
        objWriter.WriteLine(beiwert_veraenderliche_lasten)
        objWriter.WriteLine(notepad_pfad)
        objWriter.WriteLine(cad_system)
        objWriter.WriteLine(fem_system)
        objWriter.Close()
    End Sub

	''' <summary>
	''' Reads bemess.txt back into the shared variables and the path text boxes. When the file is
	''' missing, it creates the file from the current values through bemess_txt_sichern, and the
	''' form keeps its current text.
	''' </summary>
	Sub bemess_einladen()
		Dim datei As String
		sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
		ChDrive(Mid(sAppPath1, 1, 1))
		ChDir(sAppPath1)
		sapppath1_haupt = sAppPath1
		Dim inhalt As Integer
		inhalt = 0
		datei = sapppath1_haupt & "bemess.txt"
		If Dir(datei) = "" Then
			bemess_txt_sichern()
		Else
			Dim meinInfo As New System.IO.FileInfo(datei)
			Dim objReader As New System.IO.StreamReader(datei)

			meansstruktur = objReader.ReadLine
			meansprinter = objReader.ReadLine
			meansdxf = objReader.ReadLine
			element_typ = objReader.ReadLine
			' Any conversion of the line that is read happens implicitly under Option Strict Off.
			beton1 = objReader.ReadLine
			betonstahl = objReader.ReadLine
			schalendicke = objReader.ReadLine
			betondeckung_unten = objReader.ReadLine
			betondeckung_oben = objReader.ReadLine
			staendige_lasten = objReader.ReadLine
			beiwert_staendige_lasten = objReader.ReadLine
			beiwert_veraenderliche_lasten = objReader.ReadLine
			notepad_pfad = objReader.ReadLine
			cad_system = objReader.ReadLine
			fem_system = objReader.ReadLine
			objReader.Close()
			Text1.Text = meansstruktur
			Text2.Text = meansprinter
			Text4.Text = meansdxf
			TextBox8.Text = element_typ
			TextBox1.Text = cad_system
			TextBox4.Text = fem_system

		End If
	End Sub

    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        Call means_mit_cmd_starten()
    End Sub

    ''' <summary>
    ''' Saves pfade.dat and default.txt before starting the DXF converter, so the current entries
    ''' are on disk when it runs.
    ''' </summary>
    Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click
        Call pfad_datei_erzeugen()
        Call default_erzeugen()
        Call dxffem_mit_cmd_starten()
    End Sub
    Private Sub Button6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button6.Click
        dxf_datei_suchen()
    End Sub


    ''' <summary>
    ''' Rewrites pfade.dat with eleven lines, in the order that pfade_einladen reads them. The
    ''' relative name reaches the same file only because ChDir has just made the base directory
    ''' current. Kill removes an old copy first.
    ''' </summary>
    Sub pfad_datei_erzeugen()
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        If Dir("pfade.dat") <> "" Then
            Kill("pfade.dat")
        End If

        Dim meinInfo As New System.IO.FileInfo("pfade.dat")
        Dim objWriter As New System.IO.StreamWriter("pfade.dat")
        objWriter.WriteLine(TextBox8.Text)        'element-typ dxf
        objWriter.WriteLine(Text1.Text)           'structure-file
        objWriter.WriteLine(Text2.Text)           'printer
        objWriter.WriteLine(Text4.Text)           'dxf-file
        objWriter.WriteLine(TextBox4.Text)        'fem-programm
        objWriter.WriteLine(TextBox1.Text)        'cad-programm
        objWriter.WriteLine(TextBox5.Text)        'texteditor
        objWriter.WriteLine(TextBox15.Text)
        objWriter.WriteLine(TextBox16.Text)
        objWriter.WriteLine(TextBox17.Text)
        objWriter.WriteLine(Str(language))
        objWriter.Close()
    End Sub


    ''' <summary>
    ''' Lets the user pick the FEM program, shows it in TextBox4 and saves all paths to pfade.dat at
    ''' once. Cancel leaves everything unchanged.
    ''' </summary>
    Sub exe_datei_suchen()
        OpenFileDialog1.InitialDirectory = meansdxf
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "EXE-Datei (*.exe)|*.exe|Alle Dateien (*.*)|*.*"
        Dim Result As System.Windows.Forms.DialogResult
        Result = OpenFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        name_meansv11 = OpenFileDialog1.FileName
        TextBox4.Text = name_meansv11
        pfad_datei_erzeugen()
    End Sub


    ''' <summary>
    ''' Uses the same picker flow as exe_datei_suchen. The choice goes into name_meansv11 and
    ''' TextBox5, and then pfade.dat is saved.
    ''' </summary>
    Sub text_datei_suchen()
        OpenFileDialog1.InitialDirectory = meansdxf
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "EXE-Datei (*.exe)|*.exe|Alle Dateien (*.*)|*.*"
        Dim Result As System.Windows.Forms.DialogResult
        Result = OpenFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        name_meansv11 = OpenFileDialog1.FileName
        TextBox5.Text = name_meansv11
        pfad_datei_erzeugen()
    End Sub

    ''' <summary>
    ''' Picks the input DXF or FEM file for TextBox8 and meansdxf. Unlike the program pickers, it
    ''' writes no file.
    ''' </summary>
    Sub dxf_datei_suchen()
        OpenFileDialog1.InitialDirectory = meansdxf
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "DXF-Datei (*.dxf)|*.dxf|FEM-Strukturdateien (*.fem)|*.fem|Alle Dateien (*.*)|*.*"
        Dim Result As System.Windows.Forms.DialogResult
        Result = OpenFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        meansdxf = OpenFileDialog1.FileName
        TextBox8.Text = meansdxf
    End Sub

    ''' <summary>
    ''' The chosen FEM file is stored only in TextBox15.
    ''' </summary>
    Sub fem_datei_suchen()
        OpenFileDialog1.InitialDirectory = meansdxf
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.fem"
        OpenFileDialog1.Filter = "FEM-Datei (*.fem)|*.fem|Alle Dateien (*.*)|*.*"
        Dim Result As System.Windows.Forms.DialogResult
        Result = OpenFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        TextBox15.Text = OpenFileDialog1.FileName

    End Sub

    ''' <summary>
    ''' Works like dxf_datei_suchen but fills Text4 instead of TextBox8.
    ''' </summary>
    Sub dxf_datei_suchen2()
        OpenFileDialog1.InitialDirectory = meansdxf
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "DXF-Datei (*.dxf)|*.dxf|FEM-Strukturdateien (*.fem)|*.fem|Alle Dateien (*.*)|*.*"
        Dim Result As System.Windows.Forms.DialogResult
        Result = OpenFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        meansdxf = OpenFileDialog1.FileName
        Text4.Text = meansdxf
    End Sub

    ''' <summary>
    ''' Sets the editor and then calls pfade_neu_erzeugen, which derives Text1, Text2 and Text4
    ''' again from TextBox8. pfade.dat is not written here.
    ''' </summary>
    Sub texteditor_suchen()
        OpenFileDialog1.InitialDirectory = meansdxf
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "EXE-Datei (*.exe)|*.exe|Alle Dateien (*.*)|*.*"
        Dim Result As System.Windows.Forms.DialogResult
        Result = OpenFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        name_editor = OpenFileDialog1.FileName
        TextBox5.Text = name_editor
        pfade_neu_erzeugen()
    End Sub
    ''' <summary>
    ''' Same flow for the CAD program, which is shown in TextBox1.
    ''' </summary>
    Sub cad_datei_suchen()
        OpenFileDialog1.InitialDirectory = meansdxf
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "EXE-Datei (*.exe)|*.exe|Alle Dateien (*.*)|*.*"
        Dim Result As System.Windows.Forms.DialogResult
        Result = OpenFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        name_cadsystem = OpenFileDialog1.FileName
        TextBox1.Text = name_cadsystem
        pfade_neu_erzeugen()
    End Sub

    ''' <summary>
    ''' Starts dxfmes.exe from the program folder with a fixed argument after checking that the file
    ''' exists there. It writes no dxf1 file.
    ''' </summary>
    Sub dxffem_mit_cmd_starten2()
        Dim dxffem As String
        Dim shellobj As Process
        dxffem = System.AppDomain.CurrentDomain.BaseDirectory

        ChDrive(Mid(dxffem, 1, 1))
        ChDir(dxffem)
        If Dir("dxfmes.exe") <> "" Then GoTo lable1
        MsgBox("DXFFEM.exe nicht gefunden!")
        Exit Sub
lable1:
        shellobj = Process.Start("dxfmes.exe", "-code=13579")
    End Sub

    ''' <summary>
    ''' Writes dxf1 through pfad_jobfile, then opens a console that runs dxfmes.exe on the DXF file
    ''' in TextBox8. With /K the console stays open after the program ends, so its output remains
    ''' visible. The console starts in the directory made current by ChDir, which is where the
    ''' relative dxfmes.exe and dxf1 lie.
    ''' </summary>
    Sub dxffem_mit_cmd_starten()
        Dim cmd_parameter1 As String
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        pfad_jobfile()

        sapppath1_haupt = sAppPath1
        Dim inhalt As Integer
        inhalt = 0

        cmd_parameter1 = "dxfmes.exe "

        ' The path is quoted, so blanks and the interpreter's special characters stay in it.
        cmd_parameter1 = cmd_parameter1 & """" & TextBox8.Text & """"     'dxf-datei

        Dim myProcess As System.Diagnostics.Process = New System.Diagnostics.Process()


        With myProcess.StartInfo
            .FileName = "cmd.exe"
            .UseShellExecute = True
            .Verb = "open"
            .Arguments = "/K" & cmd_parameter1
        End With

        myProcess.Start()

    End Sub


    ''' <summary>
    ''' Opens the CAD program from TextBox1 with a file chosen by wert: 1 gives TextBox8, 2 gives
    ''' Text4 and 3 gives TextBox17. Any other value passes TextBox8 as typed. It tries up to three
    ''' starts: first with the short name, then with the long name, and finally with no file at all.
    ''' </summary>
    Sub cad_mit_cmd_starten()
        Dim cmd_parameter1 As String
        Dim e_file As String
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        Dim inhalt As Integer
        inhalt = 0

        e_file = TextBox1.Text 'dxf7viewer,qcad, ..
        cmd_parameter1 = TextBox8.Text
        ' GetShortPathname returns "test.fem" for a path it cannot resolve, so a missing drawing
        ' turns into that name here.
        If wert = 1 Then cmd_parameter1 = GetShortPathname(TextBox8.Text)
        If wert = 2 Then cmd_parameter1 = GetShortPathname(Text4.Text)
        If wert = 3 Then cmd_parameter1 = GetShortPathname(TextBox17.Text)

        ' Dir checks the program path before any start. A missing program ends the method with a
        ' message.
        If Dir(e_file) <> "" Then GoTo lable1
        MsgBox("Der Pfad für das CAD-System ist fehlerhaft : " & e_file)
        Exit Sub
lable1:
        ' The handler is set only at this point, so it covers the starts below and not the
        ' short-name step above.
        On Error GoTo lable20
        Dim myProcess As System.Diagnostics.Process = New System.Diagnostics.Process()
        With myProcess.StartInfo
            .FileName = e_file
            .UseShellExecute = True
            .Verb = "open"
            .Arguments = cmd_parameter1
        End With

        myProcess.Start()
        myProcess.Close()
        Exit Sub
lable20:
        MsgBox("DXF-Datei kann mit kurzen Namen nicht eingeladen werden, es wird nochmals mit langen Namen versucht!")

        ' Clears the error being handled, so that lable21 traps a failure of this attempt.
        On Error GoTo -1
        On Error GoTo lable21
        ' For any other value of wert, the argument from the first attempt is kept.
        If wert = 1 Then cmd_parameter1 = TextBox8.Text
        If wert = 2 Then cmd_parameter1 = Text4.Text
        If wert = 3 Then cmd_parameter1 = TextBox17.Text
        With myProcess.StartInfo
            .FileName = e_file
            .UseShellExecute = True
            .Verb = "open"
            .Arguments = cmd_parameter1
        End With

        myProcess.Start()
        myProcess.Close()
        Exit Sub

lable21:
        MsgBox("CAD-System kann mit der DXF-Datei zusammen nicht eingeladen werden!")
        ' The last attempt starts the CAD program with an empty argument list.
        With myProcess.StartInfo
            .FileName = e_file
            .UseShellExecute = True
            .Verb = "open"
            .Arguments = ""
        End With


        myProcess.Start()
        myProcess.Close()

    End Sub


    ''' <summary>
    ''' Writes m8.txt into the folder of the program in TextBox4; the file holds the FEM file name
    ''' from Text1. The backward loop keeps everything up to the last backslash, e.g.
    ''' "C:\means\meansv11.exe" gives "C:\means\" and so "C:\means\m8.txt".
    ''' </summary>
    Sub m8_erzeugen()
        Dim datei As String
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)

        Dim name As String
        Dim feld As Integer
        Dim letzte As Integer
        Dim systempfad As String


        datei = TextBox4.Text

        ' Without a backslash, systempfad stays a single blank. The name then becomes that blank
        ' followed by m8.txt, relative to the program folder made current above.
        systempfad = " "
        name = " "
        letzte = Len(datei)
        For feld = letzte To 1 Step -1
            If Mid(datei, feld, 1) = "\" Then
                systempfad = Mid(datei, 1, feld)
                Exit For
            End If
        Next feld

        name = systempfad
        datei = name & "m8.txt"

        Dim meinInfo As New System.IO.FileInfo(datei)
        Dim objWriter As New System.IO.StreamWriter(datei)
        objWriter.WriteLine(Text1.Text)
        objWriter.Close()

    End Sub

    ''' <summary>
    ''' Writes dxf1 in the program folder with one line, KbS * 1017 formatted by Str. Both
    ''' dxffem_mit_cmd_starten and Button18 call it before they start their tools.
    ''' </summary>
    Sub pfad_jobfile()
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory

        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1

        Dim meinInfo As New System.IO.FileInfo("dxf1")
        Dim objWriter As New System.IO.StreamWriter("dxf1")

        objWriter.WriteLine(Str(KbS * 1017))
        objWriter.Close()
    End Sub
    ''' <summary>
    ''' Opens a file in the editor from TextBox5, chosen by wert: 2 gives Text1, 3 gives Text2, and
    ''' anything else gives Text4. wert is reset to 0 before the start, so a later call that does
    ''' not set it opens Text4.
    ''' </summary>
    Sub texteditor_starten()
        Dim texteditor As String
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1

        Dim inhalt As Integer
        inhalt = 0

        texteditor = TextBox5.Text
        ' An editor path that cannot be resolved becomes "test.fem" here, and that name is what
        ' gets started.
        texteditor = GetShortPathname(texteditor)

        Dim myProcess1 As System.Diagnostics.Process = New System.Diagnostics.Process()
        With myProcess1.StartInfo
            .FileName = texteditor
            .UseShellExecute = True
            .Verb = "open"
            .Arguments = Text4.Text
            If wert = 2 Then
                .Arguments = Text1.Text
            End If
            If wert = 3 Then
                .Arguments = Text2.Text
            End If
            If wert = 4 Then
                .Arguments = Text4.Text
            End If

            wert = 0
        End With
        myProcess1.Start()
        myProcess1.Close()

    End Sub


    ''' <summary>
    ''' Writes m8.txt next to the solver first, then starts the solver from TextBox4 by its short
    ''' name, with the quoted DXF path from TextBox8.
    ''' </summary>
    Sub means_mit_cmd_starten()

        Dim cmd_parameter1 As String
        Dim e_file As String
        Call m8_erzeugen()
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1

        Dim inhalt As Integer
        inhalt = 0

        e_file = TextBox4.Text 'meansv11.exe
        e_file = GetShortPathname(e_file) 'e_file ist Name für kurzen pfad

        ' The solver is started directly, not through cmd.exe, so it gets the quoted path alone.
        cmd_parameter1 = """" & TextBox8.Text & """"    'dxf-datei

        Dim myProcess As System.Diagnostics.Process = New System.Diagnostics.Process()


        With myProcess.StartInfo
            .FileName = e_file
            .UseShellExecute = True
            .Verb = "open"
            .Arguments = cmd_parameter1
        End With

        myProcess.Start()
        myProcess.Close()

    End Sub


    Private Sub Button17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button17.Click
        pfade_neu_erzeugen()
    End Sub

	''' <summary>
	''' Derives three names from the DXF path in TextBox8, all in the folder of that file: the FEM
	''' file for Text1, the output name for Text2 and a DXF name for Text4.
	''' </summary>
	Sub pfade_neu_erzeugen()
		Dim dxf As String
		Dim dxfpath As String
		Dim i As Integer
		Dim letzte As Integer
		dxf = TextBox8.Text
		dxfpath = ""
		letzte = Len(TextBox8.Text)
		' Scans backward for the last separator. Everything after it is the file name, and
		' everything up to and including it is the folder.
		For i = letzte To 1 Step -1
			If Mid(TextBox8.Text, i, 1) = "\" Or Mid(TextBox8.Text, i, 1) = System.IO.Path.DirectorySeparatorChar Then
				dxf = Mid(TextBox8.Text, i + 1, Len(TextBox8.Text))
				dxfpath = Mid(TextBox8.Text, 1, i)
				Exit For
			End If
		Next i
		' A name without a separator stays whole; one too short for the cuts below changes nothing.
		If Len(dxf) < 5 Then Exit Sub

		' Assumes TextBox8 holds a name with a three-letter extension. Example:
		' "C:\cad\haus.dxf" gives dxfpath "C:\cad\" and dxf "haus.dxf", so Text1 becomes
		' "C:\cad\haus.fem".
		dxf = Mid(dxf, 1, Len(dxf) - 3) & "fem"
		Text1.Text = dxfpath & dxf

		' Replaces the last three characters again, so "haus.fem" becomes "haus.STA" for Text2,
		' the output name that Button18 writes to the jobfile.
		dxf = Mid(dxf, 1, Len(dxf) - 3) & "STA"
		Text2.Text = dxfpath & dxf

		' Cuts five characters from the .STA name and appends "b.dxf", so "haus.STA" becomes
		' "haub.dxf" for Text4.
		dxf = Mid(dxf, 1, Len(dxf) - 5) & "b.dxf"
		Text4.Text = dxfpath & dxf
	End Sub

	Private Sub TabPage4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabPage4.Click

	End Sub
    ''' <summary>
    ''' Writes means.tmp with two fixed lines and the program folder, then writes dxf1 and the
    ''' jobfile, and starts meansoptxp.exe from the program folder with the argument demo. A missing
    ''' solver ends the method with a message before the jobfile is written.
    ''' </summary>
    Private Sub Button18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button18.Click
        Dim dxffem As String
        dxffem = System.AppDomain.CurrentDomain.BaseDirectory

        ChDrive(Mid(dxffem, 1, 1))
        ChDir(dxffem)

        Dim meinInfo As New System.IO.FileInfo("means.tmp")
        Dim objWriter As New System.IO.StreamWriter("means.tmp")

        objWriter.WriteLine("1280")
        objWriter.WriteLine("1024")
        ' The folder is written in its short form from GetShortPathname.
        objWriter.WriteLine(GetShortPathname(dxffem))
        objWriter.Close()
        Call pfad_jobfile()
        If Dir("meansoptxp.exe") <> "" Then GoTo lable10
        MsgBox("FEM-Solver meansoptxp.exe nicht installiert!")
        Exit Sub
lable10:
        Call jobfile()
        ' Without the FEM file the jobfile holds only its first line, so the solver is not started.
        If Text1.Text = "" OrElse Dir(Text1.Text) = "" Then Exit Sub
        Process.Start("meansoptxp.exe", "demo")

    End Sub
    ''' <summary>
    ''' Writes the jobfile in the current directory: a first line, the short FEM name, an output
    ''' name, a temporary name and a closing 0. class_job is always 0 here, so the first line is
    ''' always KPD.
    ''' </summary>
    Sub jobfile()
        'create a jobfile for meansoptxp.exe
        Dim datei As String
        datei = "jobfile"
        Dim meinInfo As New System.IO.FileInfo(datei)
        Dim objWriter As New System.IO.StreamWriter(datei)
        Dim class_job As Integer
        class_job = 0
        If class_job = 0 Then objWriter.WriteLine("KPD") Else objWriter.WriteLine("MMO")
        Dim zulaenge As Integer
        Dim eds As String
        Dim check1 As String
        Dim check2 As String
        check1 = Text1.Text
        ' The empty check comes first, so an empty Text1 is never passed to Dir.
        If check1 <> "" AndAlso Dir(check1) <> "" Then GoTo labelf1
        MsgBox("FEM-Datei ist nicht vorhanden!")
        objWriter.Close()
        Exit Sub
labelf1:
        eds = GetShortPathname(check1)
        objWriter.WriteLine(eds) '	<<---Name 1, Eingabedatei
        zulaenge = Len(Text2.Text) - 1

        ' The output name is Text1 with its last three characters replaced, e.g. "C:\cad\haus.fem"
        ' becomes "C:\cad\haus.STA". This matches the Text2 name from pfade_neu_erzeugen when
        ' Text1 was derived there.
        check1 = Text1.Text
        zulaenge = Len(check1)
        Mid(check1, zulaenge - 2, 1) = "S"
        Mid(check1, zulaenge - 1, 1) = "T"
        Mid(check1, zulaenge, 1) = "A"
        ' The temporary name starts from the short name instead, so "C:\cad\haus.fem" gives
        ' "C:\cad\haus.TEM" when the short and long forms are the same.
        check2 = eds
        zulaenge = Len(check2)

        Mid(check2, zulaenge - 2, 1) = "T"
        Mid(check2, zulaenge - 1, 1) = "E"
        Mid(check2, zulaenge, 1) = "M"


        objWriter.WriteLine(check1) '	<<---Name 2, Ausgabedatei
        objWriter.WriteLine(check2) '	<<---Name 3, Ausgabedatei_tempor"
        objWriter.WriteLine("0")
        objWriter.Close()

    End Sub

    ''' <summary>
    ''' Returns the Windows short form of a path from the kernel32 call after stripping leading
    ''' blanks. A blank in the second position drops the first two characters, e.g. "x C:\a" becomes
    ''' "C:\a", and a single leading blank is then dropped as well.
    ''' </summary>
    Public Function GetShortPathname(ByVal LongPathName As String) As String
        Dim ShortPathName As String
        Dim BufferSize As Integer

        ShortPathName = " "
        If Mid(LongPathName, 2, 1) = " " Then LongPathName = Mid(LongPathName, 3, Len(LongPathName))

        If Mid(LongPathName, 1, 1) = " " Then LongPathName = Mid(LongPathName, 2, Len(LongPathName))
        'Get the size needed for the short name.
        BufferSize = PInvokeGetShortPathName(LongPathName, ShortPathName, 0)
        ' A size of zero means the path could not be resolved. Both names become "test.fem" with a
        ' buffer of 8, which is too small for the second call to write into, so the function
        ' returns "test.fem".
        If BufferSize = 0 Then
            LongPathName = "test.fem"
            ShortPathName = "test.fem"
            BufferSize = 8
        Else
            ShortPathName = Space$(BufferSize - 1)
        End If

        'And get that shortname.
        Call PInvokeGetShortPathName(LongPathName, ShortPathName, BufferSize)

        'Done, return the short name
        GetShortPathname = ShortPathName
    End Function


    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call means_mit_cmd_starten()
    End Sub


    Private Sub Button8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button8.Click
        ' Resets wert_1 before the DXF export runs.
        wert_1 = 0
        Call DxfExport.dxf_erstellen()
    End Sub


    ''' <summary>
    ''' GetShortPathNameA returns 0 on failure, the needed size including the null when the buffer
    ''' is too small, and otherwise the number of characters copied.
    ''' </summary>
    Private Declare Function PInvokeGetShortPathName Lib "kernel32" Alias "GetShortPathNameA" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer

    ''' <summary>
    ''' Writes default.txt in the order default_einladen reads it: three leading lines, then each
    ''' value followed by its label.
    ''' </summary>
    Sub default_erzeugen()
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        ' Uses the full path, the same one that default_einladen opens.
        Dim objWriter As New System.IO.StreamWriter(sapppath1_haupt & "default.txt")
        objWriter.WriteLine(Me.Text)
        objWriter.WriteLine(Label16.Text)
        objWriter.WriteLine(Label31.Text)
        objWriter.WriteLine(ComboBox4.Text)
        objWriter.WriteLine(Label17.Text)
        objWriter.WriteLine(ComboBox6.Text)
        objWriter.WriteLine(Label19.Text)
        objWriter.WriteLine(ComboBox5.Text)
        objWriter.WriteLine(Label18.Text)
        objWriter.WriteLine(TextBox14.Text)
        objWriter.WriteLine(Label53.Text)
        objWriter.WriteLine(ComboBox9.Text)
        objWriter.WriteLine(Label30.Text)
        objWriter.WriteLine(ComboBox7.Text)
        objWriter.WriteLine(Label29.Text)
        objWriter.WriteLine(TextBox13.Text)
        objWriter.WriteLine(Label28.Text)
        objWriter.WriteLine(ComboBox10.Text)
        ' The last label is written, although default_einladen stops before reading it.
        objWriter.WriteLine(Label32.Text)
        objWriter.Close()
    End Sub

End Class
