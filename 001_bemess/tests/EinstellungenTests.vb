Imports bemess

Public Class EinstellungenTests
    <Fact>
    Public Sub Einstellungen_und_Legende_werden_geschrieben_und_wieder_gelesen()
        Dim legende As String = DxfTests.Datei("legende.col")
        Try
            AufUi(Sub()
                      Dim f As Form3 = Hauptfenster()
                      f.CheckBox1.Checked = False
                      f.CheckBox7.Checked = True
                      ' farben_converter reads the globals wert_1 and wertc. The second start
                      ' shows Label64 and PictureBox1 in Red and Label13 in Green.
                      wert_1 = 8 : wertc = 1 : Farbwahl().farben_converter()
                      wert_1 = 1 : wertc = 3 : Farbwahl().farben_converter()
                      f.TextBox2.Text = "7"
                      f.ComboBox12.Text = "kN/m*m und m"
                      f.ComboBox13.Text = "2"
                      f.TabControl1.SelectTab(2)
                      ' After Button27, the tab is back at 0 and ilast equals ComboBox13's 2.
                      f.Button27.PerformClick()
                      Assert.Equal(0, f.TabControl1.SelectedIndex)
                      Assert.Equal(2, ilast)
                      ' setting_erzeugen writes to the file named in setting_name, with wert set
                      ' to 10 for this call.
                      setting_name = legende
                      wert = 10
                      f.setting_erzeugen()
                  End Sub)
            AufUi(Sub()
                      ' A new AufUi thread gets a fresh Form3, so these values were read back from
                      ' disk at start.
                      Dim f As Form3 = Hauptfenster()
                      Assert.False(f.CheckBox1.Checked)
                      Assert.True(f.CheckBox7.Checked)
                      Assert.Equal("Red", f.Label64.Text)
                      Assert.Equal(Color.Red.ToArgb(), f.PictureBox1.BackColor.ToArgb())
                      Assert.Equal("Green", f.Label13.Text)
                      Assert.Equal("7", f.TextBox2.Text)
                      Assert.Equal("kN/m*m und m", f.ComboBox12.Text)
                      Assert.Equal(2, ilast)
                      ' Deleting setting.col and re-checking CheckBox1 shows that setting_einladen
                      ' restores the values from the legend file alone.
                      File.Delete(Programmordner & "setting.col")
                      f.CheckBox1.Checked = True
                      setting_name = legende
                      wert = 10
                      f.setting_einladen()
                      Assert.False(f.CheckBox1.Checked)
                      Assert.Equal("Green", f.Label13.Text)
                  End Sub)
        Finally
            ' The cleanup removes setting.col and sets ilast back to 1 for later tests.
            File.Delete(Programmordner & "setting.col")
            ilast = 1
        End Try
    End Sub

    <Fact>
    Public Sub Default_txt_wird_geschrieben_und_beim_naechsten_Start_gelesen()
        Try
            AufUi(Sub()
                      Dim f As Form3 = Hauptfenster()
                      f.ComboBox4.Text = "TRI6S"
                      f.ComboBox10.Text = "7.8E-9"
                      f.TextBox13.Text = "0.25"
                      f.TabControl1.SelectTab(1)
                      ' Button9 on tab 1 stores the three fields in default.txt, which the next
                      ' fresh window reads. The Finally block deletes it afterwards.
                      f.Button9.PerformClick()
                  End Sub)
            AufUi(Sub()
                      Dim f As Form3 = Hauptfenster()
                      Assert.Equal("TRI6S", f.ComboBox4.Text)
                      Assert.Equal("7.8E-9", f.ComboBox10.Text)
                      Assert.Equal("0.25", f.TextBox13.Text)
                  End Sub)
        Finally
            File.Delete(Programmordner & "default.txt")
        End Try
    End Sub

    <Fact>
    Public Sub Form5_setzt_die_gewaehlte_Farbe_auf_Feld_und_Beschriftung()
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.TabControl1.SelectTab(2)
                  f.PictureBox4.Visible = True
                  ' PictureBox4 is clicked through the protected OnClick, which raises Click just
                  ' as a mouse click would.
                  Dim klick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                  klick.Invoke(f.PictureBox4, {EventArgs.Empty})
                  Assert.True(Farbwahl().Visible)
                  Farbwahl().RadioButton5.Checked = True
                  ' RadioButton5 picks blue, and Button28 applies it to PictureBox4 and Label70,
                  ' leaving wert_1 at 0.
                  Farbwahl().Button28.PerformClick()
                  Assert.Equal("Blue", f.Label70.Text)
                  Assert.Equal(Color.Blue.ToArgb(), f.PictureBox4.BackColor.ToArgb())
                  Assert.Equal(0, wert_1)
              End Sub)
    End Sub

    <Fact>
    Public Sub Button34_dreht_die_Farbfolge_der_Legende()
        AufUi(Sub()
                  Dim f As Form3 = Hauptfenster()
                  f.TabControl1.SelectTab(2)
                  ' farben_gedreht is cleared first, so the first click starts from the unrotated
                  ' order. Two clicks swap the first and last legend colours and then swap them
                  ' back.
                  farben_gedreht = 0
                  f.Button34.PerformClick()
                  Assert.Equal("Blau", f.Label13.Text)
                  Assert.Equal("Rot", f.Label63.Text)
                  f.Button34.PerformClick()
                  Assert.Equal("Rot", f.Label13.Text)
                  Assert.Equal("Blau", f.Label63.Text)
              End Sub)
    End Sub
End Class
