' Connects the controls of a tabbed settings window to shared procedures and shared variables that
' this file calls but does not define. Most handlers first set a selector and then call the
' procedure that reads it, so the assignment must come before the call. The selectors are wert,
' used before cad_mit_cmd_starten or texteditor_starten, and wert_1, used before dxf_erstellen or
' Form5.Show. Several buttons pass a web address to the operating system shell to open. Choosing a
' tab at index 5 or higher sets language, calls pfad_datei_erzeugen and ends the program. Two
' colour routines lay out seven colour swatches and their labels in opposite orders, with German
' or English text.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on TabControl1_SelectedIndexChanged can attach to
    ''' it. Button21 and Button27 select tabs in code, which still raises that event, but always
    ''' with an index below 5.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    ''' <summary>
    ''' UseShellExecute with the open verb passes the address to the operating system, which opens
    ''' it in the default browser. The started process is not waited on, so the handler returns at
    ''' once. Button20, Button25 and Button31 to Button33 follow the same pattern.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim psi12 As New System.Diagnostics.ProcessStartInfo
        With psi12
            .FileName = "https://www.heise.de/download/product/librecad-93216"
            .UseShellExecute = True
            .Verb = "open"
        End With
        Dim p12 As New System.Diagnostics.Process
        p12.StartInfo = psi12
        p12.Start()
    End Sub
    Private Sub TextBox14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox14.TextChanged

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        ' The two text boxes are compared as whole strings. Equal names stop here with a message,
        ' and only different names go on to build output.
        If Me.TextBox15.Text = Me.TextBox17.Text Then
            MsgBox("FEM-Datei und DXF-Datei haben den gleichen Namen, bitte die DXF-Datei umbenennen!")
        Else
            ' wert_1 is stored before the two calls so that the code they run sees 1. Button23
            ' sets it to 0 before the same dxf_erstellen call.
            wert_1 = 1
            Call pfad_datei_erzeugen()
            Call dxf_erstellen()
        End If
    End Sub

    Private Sub Button19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click


        ' wert holds 3 only while cad_mit_cmd_starten runs and goes back to 0 afterwards, so later
        ' handlers do not find this value still set.
        wert = 3
        Call cad_mit_cmd_starten()
        wert = 0

    End Sub

    Private Sub Button20_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call means_mit_cmd_starten()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Call dxf_datei_suchen2()
    End Sub

    Private Sub Button21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The picture box handlers differ only in the number stored in wert_1 before Form5 is
        ' shown. Across the fourteen boxes each number from 1 to 14 is used exactly once; this one
        ' uses 8.
        wert_1 = 8
        Form5.Show()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click


        wert_1 = 12
        Form5.Show()
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click

        ' Button22 makes the same texteditor_starten call with wert = 2, so the difference between
        ' the two buttons lies entirely in how texteditor_starten reads wert.
        wert = 4

        Call texteditor_starten()


    End Sub


    Private Sub Button20_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim psi20 As New System.Diagnostics.ProcessStartInfo
        With psi20
            .FileName = "https://www.solver-vendor.example/download/meansdemo.exe"
            .UseShellExecute = True
            .Verb = "open"
        End With
        Dim p20 As New System.Diagnostics.Process
        p20.StartInfo = psi20
        p20.Start()
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        wert_1 = 0
        ' Both shared flags are set before dxf_erstellen runs. After that, wert = 2 makes
        ' cad_mit_cmd_starten open the DXF output, following the convention noted at
        ' Button3_Click.
        sta_nicht_starten = 1
        Call dxf_erstellen()


        wert = 2
        Call cad_mit_cmd_starten()


    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        wert = 2


        Call texteditor_starten()


    End Sub

    Private Sub Button21_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        ' Index 2 is the "DXF Output" tab with the output settings. It is below 5, so this does
        ' not trigger the language switch in TabControl1_SelectedIndexChanged.
        TabControl1.SelectTab(2)

    End Sub
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        Call fem_datei_suchen()
    End Sub
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim psi25 As New System.Diagnostics.ProcessStartInfo
        With psi25
            .FileName = "https://www.chip.de/downloads/Text-Editor-Pro_111765788.html"
            .UseShellExecute = True
            .Verb = "open"
        End With
        Dim p25 As New System.Diagnostics.Process
        p25.StartInfo = psi25
        p25.Start()
    End Sub


    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click


        MsgBox("Your License is OK " & mku_testversion & " / 120 ")

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click

        ' kontroll_ausdruck is cleared first, so an unchecked CheckBox9 yields 0 instead of
        ' leaving an earlier 1 in place.
        kontroll_ausdruck = 0
        If CheckBox9.Checked = True Then
            kontroll_ausdruck = 1
        End If

        ' Zero returns to tab 0 and any other value to tab 2. Both indexes are below 5, so the tab
        ' change does not trigger the language restart.
        If bildschirmkoordinaten = 0 Then
            TabControl1.SelectTab(0)
        Else
            TabControl1.SelectTab(2)
        End If

        ' setting_erzeugen runs last, so it sees the kontroll_ausdruck value just taken from
        ' CheckBox9.
        Call setting_erzeugen()
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click

        TabControl1.SelectTab(0)

    End Sub


    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        wert_1 = 1
        Form5.Show()
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        wert_1 = 2
        Form5.Show()
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        wert_1 = 3
        Form5.Show()
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        wert_1 = 4
        Form5.Show()
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        wert_1 = 9
        Form5.Show()
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        wert_1 = 5
        Form5.Show()
    End Sub

    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        wert_1 = 6
        Form5.Show()
    End Sub

    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        wert_1 = 7
        Form5.Show()
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        wert_1 = 10
        Form5.Show()
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        wert_1 = 11
        Form5.Show()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        wert_1 = 13
        Form5.Show()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        wert_1 = 14
        Form5.Show()

    End Sub


    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Call setting_erzeugen()
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Call setting_einladen()
    End Sub

    Private Sub Button29_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click

        Call setting_datei_mit_dialog_einladen()
    End Sub

    Private Sub Button30_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click

        Call setting_datei_mit_dialog_sichern()
    End Sub

    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Dim psi33 As New System.Diagnostics.ProcessStartInfo
        With psi33
            .FileName = "https://www.vendor.example/dxffem/carport1.mp4"
            .UseShellExecute = True
            .Verb = "open"
        End With
        Dim p33 As New System.Diagnostics.Process
        p33.StartInfo = psi33
        ' Process.Start throws if the system has no program for the address, and nothing in this
        ' handler catches that exception.
        p33.Start()
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim psi32 As New System.Diagnostics.ProcessStartInfo
        With psi32
            .FileName = "https://www.vendor.example/dxffem/DXFFEM_Handbuch.pdf"
            .UseShellExecute = True
            .Verb = "open"
        End With
        Dim p32 As New System.Diagnostics.Process
        p32.StartInfo = psi32
        p32.Start()
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Dim psi31 As New System.Diagnostics.ProcessStartInfo
        With psi31
            .FileName = "https://www.vendor.example/dxffem/index.html"
            .UseShellExecute = True
            .Verb = "open"
        End With
        Dim p31 As New System.Diagnostics.Process
        p31.StartInfo = psi31
        p31.Start()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Indexes 0 to 4 are ordinary pages and pass through with no effect. The empty Then branch
        ' is what keeps them out of the restart path.
        If TabControl1.SelectedIndex < 5 Then
        Else

            ' language starts as "0" for every index from 5 upward and becomes "1" only for index
            ' 6. For example, index 5 gives "0", index 6 gives "1" and index 7 would give "0".
            language = "0"

            If TabControl1.SelectedIndex = 6 Then
                language = "1"
            End If


            ' The message appears before pfad_datei_erzeugen and End run. End stops the whole
            ' application at once, without the normal form closing sequence, which is why the user
            ' is asked to restart.
            MsgBox("Please restart DXFFEM / Bitte DXFFEM neu starten!")
            Call pfad_datei_erzeugen()
            End
        End If

    End Sub

    ''' <summary>
    ''' Assigns blue, cyan, light blue, gray, green, yellow and red to PictureBox12, 11, 10, 9, 8,
    ''' 13 and 14 in that order. farben_drehen uses the reverse order over the same boxes, so only
    ''' gray on PictureBox9 stays in place. Each label gets German text, which is replaced by
    ''' English when language equals 1.
    ''' </summary>
    Sub farben_drehen2()
        PictureBox12.BackColor = Color.Blue
        Label13.Text = "Blau"
        If language = 1 Then
            Label13.Text = "Blue"
        End If

        PictureBox11.BackColor = Color.Cyan
        Label58.Text = "Cyan"
        If language = 1 Then
            Label58.Text = "Cyan"
        End If

        PictureBox10.BackColor = Color.LightBlue
        Label59.Text = "Hellblau"
        If language = 1 Then
            Label59.Text = "Light Blue"
        End If

        PictureBox9.BackColor = Color.Gray
        Label60.Text = "Grau"
        If language = 1 Then
            Label60.Text = "Gray"
        End If

        PictureBox8.BackColor = Color.Green
        Label61.Text = "Grün"
        If language = 1 Then
            Label61.Text = "Green"
        End If

        PictureBox13.BackColor = Color.Yellow
        Label62.Text = "Gelb"
        If language = 1 Then
            Label62.Text = "Yellow"
        End If

        PictureBox14.BackColor = Color.Red
        Label63.Text = "Rot"
        If language = 1 Then
            Label63.Text = "Red"
        End If
    End Sub
    ''' <summary>
    ''' Mirror image of farben_drehen2: PictureBox14 becomes blue and PictureBox12 red. Each label
    ''' stays paired with the same swatch, for example Label13 with PictureBox12 and Label63 with
    ''' PictureBox14.
    ''' </summary>
    Sub farben_drehen()
        PictureBox14.BackColor = Color.Blue
        Label63.Text = "Blau"
        If language = 1 Then
            Label63.Text = "Blue"
        End If

        PictureBox13.BackColor = Color.Cyan
        Label62.Text = "Cyan"
        If language = 1 Then
            Label62.Text = "Cyan"
        End If

        PictureBox8.BackColor = Color.LightBlue
        Label61.Text = "Hellblau"
        If language = 1 Then
            Label61.Text = "Light Blue"
        End If

        PictureBox9.BackColor = Color.Gray
        Label60.Text = "Grau"
        If language = 1 Then
            Label60.Text = "Gray"
        End If

        PictureBox10.BackColor = Color.Green
        Label59.Text = "Grün"
        If language = 1 Then
            Label59.Text = "Green"
        End If

        PictureBox11.BackColor = Color.Yellow
        Label58.Text = "Gelb"
        If language = 1 Then
            Label58.Text = "Yellow"
        End If

        PictureBox12.BackColor = Color.Red
        Label13.Text = "Rot"
        If language = 1 Then
            Label13.Text = "Red"
        End If
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        ' farben_gedreht records which layout is shown: 1 after farben_drehen2 and 0 after
        ' farben_drehen. Starting from any value other than 1, the first click gives
        ' farben_drehen2 (PictureBox12 blue), and the next click gives farben_drehen (PictureBox12
        ' red).
        If farben_gedreht = 1 Then
            farben_gedreht = 0
            farben_drehen()
        Else
            farben_gedreht = 1
            farben_drehen2()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call texteditor_suchen()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Call cad_datei_suchen()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Call exe_datei_suchen()
    End Sub

    ' wert picks the file handed to the CAD system: 1 the DXF input, 2 the DXF output.
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        wert = 1
        Call cad_mit_cmd_starten()
        wert = 0
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Button23 makes this same call with wert = 2, but only after running dxf_erstellen.
        wert = 2
        Call cad_mit_cmd_starten()
        wert = 0
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Call default_erzeugen()
    End Sub
End Class
