''' <summary>
''' Colour picker for one of fourteen drawing elements shown on Form3. wert_1 must hold the element
''' number (1..14) before the dialog loads. Load preselects the element's current colour from Form3,
''' OK stores the choice in wertc, and farben_converter writes it back to Form3. Form3 here is the
''' default instance, so only that instance sees the changes.
''' </summary>
Public Class Form5

    ''' <summary>
    ''' Sets the caption language, then checks the button whose colour name matches the element's
    ''' label on Form3. If the label text matches no known name, the designer default stays
    ''' selected.
    ''' </summary>
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A language value of 0 switches the button captions to German, and any other value keeps
        ' the English captions from the designer. Only the captions change. The preselection below
        ' compares Form3's label text, not these captions, so moving this block before or after it
        ' makes no difference.
        If language = 0 Then
            ' The nine captions are set in RadioButton1..9 order, which is also the order of the
            ' wertc numbers 1..9 in the OK handler, so caption n always names colour number n.
            ' These German words are exactly the strings that the second half of every element
            ' block compares, so a Form3 label holding one of these captions is recognised.
            RadioButton1.Text = "Rot"
            RadioButton2.Text = "Gelb"
            RadioButton3.Text = "Grün"
            RadioButton4.Text = "Hellblau"
            ' "Hellblau" and "Blau" are two separate captions. Because the tests below compare
            ' whole strings, the longer word never counts as a match for the shorter one, even
            ' though it ends in "Blau".
            RadioButton5.Text = "Blau"
            RadioButton6.Text = "Cyan"
            RadioButton7.Text = "Schwarz"
            RadioButton8.Text = "Grau"
            ' "Weiss" is spelled with a double s here and in every German test below. A Form3
            ' label written with ß matches neither list, so it leaves the preselection as it was
            ' before Load.
            RadioButton9.Text = "Weiss"

        End If

        ' Preselection. wert_1 picks which Form3 colour label is read: 1 reads Label13, and 2..14
        ' read Label58..Label70 in order. Each label is compared with the nine English names and
        ' then with the nine German names, so a label in either language selects the right button.
        ' A text that matches none of them leaves RadioButton8 (Gray) checked, since the designer
        ' checks it by default, and no swatch is recoloured.
        If wert_1 = 1 Then
            ' Form3 is the default instance. If it has not been created yet, this access creates
            ' one whose labels hold their initial text, and the preselection reflects that
            ' instance. The = comparison follows the project's Option Compare setting. Under the
            ' default Binary mode it is exact and case-sensitive, so "red" or "Red " does not
            ' match.
            If Form3.Label13.Text = "Red" Then
                ' Setting Checked to True unchecks the other eight buttons, because all nine sit
                ' directly on the form and so form a single radio group.
                RadioButton1.Checked = True
                ' Only the swatch of the matched colour is recoloured, and it gets exactly the
                ' colour farben_converter writes to Form3. The other swatches keep their designer
                ' colours, and three of those differ from what is written back. Light Blue's is
                ' 128,255,255 instead of LightBlue, Cyan's is 128,128,255 instead of Cyan, and
                ' Gray's is Silver instead of Gray.
                PictureBox2.BackColor = Color.Red
            End If
            ' These are separate Ifs, not an ElseIf chain, so all eighteen tests for element 1 run
            ' even after one has matched. The nine English strings are distinct, so at most one of
            ' them can equal the label, and a failing test leaves any earlier result untouched.
            If Form3.Label13.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label13.Text = "Green" Then
                RadioButton3.Checked = True
                ' The Green case paints Color.LimeGreen, not Color.Green, and the German "Grün"
                ' test uses the same value. If colour 3 ever changes, this value, its German twin
                ' in each of the fourteen blocks and the wertc 3 case in every farben_converter
                ' block all need the same change, or the dialog and Form3 will disagree.
                PictureBox4.BackColor = Color.LimeGreen
            End If
            ' "Light Blue" is compared with its space. farben_converter writes the label with
            ' exactly that spacing, so a name stored on OK is found again the next time the dialog
            ' opens. A text such as "LightBlue", the name of the Color member, matches nothing.
            If Form3.Label13.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label13.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            ' "Cyan" is the same word in both languages, so this test and its twin in the German
            ' list both match. They set the same button and colour, so the result does not change.
            If Form3.Label13.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label13.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label13.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            ' Swatch numbers follow the button numbers plus one for RadioButton1..8
            ' (PictureBox2..PictureBox9), but White uses PictureBox17. A new colour therefore
            ' cannot assume the next swatch number. Its button and swatch must be paired by hand
            ' in every element block.
            If Form3.Label13.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' These are the German names that the language block puts on the buttons. Apart from
            ' "Cyan", no text matches both lists, so for a given label at most one of the two
            ' lists acts.
            If Form3.Label13.Text = "Rot" Then
                ' The German tests run whatever value language has. A label written in German is
                ' recognised even when the captions are English, and the reverse also holds.
                ' Example: with language 1 and Label13 reading "Rot", this test checks
                ' RadioButton1 and paints PictureBox2 Red, the same result as "Red".
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label13.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label13.Text = "Grün" Then
                ' "Grün" is matched character for character, including the ü. A label spelled
                ' "Gruen" matches neither list and leaves the selection as it was before Load.
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            ' Example: Label13 reads "Hellblau". This test checks RadioButton4 and paints
            ' PictureBox5 LightBlue. The "Blau" test below stays false because the whole text
            ' differs, so RadioButton5 is not touched.
            If Form3.Label13.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label13.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label13.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label13.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label13.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label13.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If
        End If


        ' Element 2 reads Label58. farben_converter writes this label together with
        ' Form3.PictureBox11.
        If wert_1 = 2 Then
            ' Worked example for element 2. Label58 reads "Blue", so only the "Blue" test fires:
            ' it checks RadioButton5 and paints PictureBox6 Blue. On OK, wertc becomes 5, and the
            ' element 2 block of farben_converter paints Form3.PictureBox11 Blue and writes "Blue"
            ' back to Label58. Reopening for element 2 then selects Blue again.
            If Form3.Label58.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label58.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label58.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label58.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label58.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label58.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label58.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label58.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label58.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' The German half gives each colour the same button and swatch as the English half.
            ' Example: Label58 reads "Gelb", so RadioButton2 is checked and PictureBox3 turns
            ' Yellow. After OK, Label58 holds "Yellow", and from then on the English half is the
            ' one that matches.
            If Form3.Label58.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label58.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label58.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label58.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label58.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label58.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label58.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label58.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label58.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If
        End If

        ' Element 3 reads Label59, which is paired with Form3.PictureBox10 in farben_converter.
        If wert_1 = 3 Then
            ' Only one element block runs per Load, because wert_1 holds a single number and each
            ' block tests one value. The blocks are independent Ifs, so their order in the method
            ' does not change the result.
            If Form3.Label59.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label59.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label59.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label59.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label59.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label59.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label59.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label59.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label59.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' Load only reads Form3 labels and writes only this form's buttons and swatches.
            ' Example for element 3: Label59 reads "Blau", so RadioButton5 is checked and
            ' PictureBox6 is painted Blue, while Form3 stays unchanged until OK runs
            ' farben_converter.
            If Form3.Label59.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label59.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label59.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label59.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label59.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label59.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label59.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label59.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label59.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 4 reads Label60, which is paired with Form3.PictureBox9 in farben_converter.
        If wert_1 = 4 Then
            ' Element 4 example: Label60 reads "Black", so RadioButton7 is checked and PictureBox8
            ' is painted Black. The unqualified PictureBox8 in Load is always this form's Black
            ' swatch. Form3.PictureBox8 is the separate control that farben_converter uses for
            ' element 5.
            If Form3.Label60.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label60.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label60.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label60.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label60.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label60.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label60.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label60.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label60.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' Example: Label60 reads "Schwarz". The result equals that of "Black", with
            ' RadioButton7 checked and PictureBox8 painted Black. After OK the label reads
            ' "Black", because the write-back always uses the English name.
            If Form3.Label60.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label60.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label60.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label60.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label60.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label60.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label60.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label60.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label60.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 5 reads Label61, which is paired with Form3.PictureBox8 in farben_converter.
        If wert_1 = 5 Then
            ' Element 5 example: Label61 reads "Hellblau", so RadioButton4 is checked and
            ' PictureBox5 is painted LightBlue. On OK, wertc is 4, and farben_converter paints
            ' Form3.PictureBox8 LightBlue and writes "Light Blue", replacing the German text.
            If Form3.Label61.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label61.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label61.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label61.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label61.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label61.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label61.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label61.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label61.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label61. A label last written by farben_converter is always
            ' English, so these tests only fire for text that Form3 got some other way, for
            ' example text set in German before any OK.
            If Form3.Label61.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label61.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label61.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label61.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label61.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label61.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label61.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label61.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label61.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 6 reads Label62, which is paired with Form3.PictureBox13 in farben_converter.
        If wert_1 = 6 Then
            ' Element 6 example: Label62 reads "White", so RadioButton9 is checked and
            ' PictureBox17 is painted White. On OK, wertc is 9, and farben_converter paints
            ' Form3.PictureBox13 White and writes "White" to Label62.
            If Form3.Label62.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label62.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label62.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label62.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label62.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label62.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label62.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label62.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label62.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label62. Example: "Grau" checks RadioButton8 and repaints
            ' PictureBox9 with Color.Gray. On OK, Label62 then reads "Gray".
            If Form3.Label62.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label62.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label62.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label62.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label62.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label62.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label62.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label62.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label62.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 7 reads Label63, which is paired with Form3.PictureBox14 in farben_converter.
        If wert_1 = 7 Then
            ' Element 7 with a text in neither list, such as "Orange". No test fires, the button
            ' that was checked before Load stays checked, and no swatch is recoloured. Pressing OK
            ' still stores that button's number, so farben_converter overwrites Label63 and
            ' Form3.PictureBox14 with its colour, and an unrecognised text is replaced as soon as
            ' OK is pressed.
            If Form3.Label63.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label63.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label63.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label63.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label63.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label63.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label63.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label63.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label63.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label63. Example: "Grün" checks RadioButton3 and paints PictureBox4
            ' LimeGreen. After OK, Form3.PictureBox14 is LimeGreen and Label63 reads "Green".
            If Form3.Label63.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label63.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label63.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label63.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label63.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label63.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label63.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label63.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label63.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 8 reads Label64, which is paired with Form3.PictureBox1 in farben_converter.
        If wert_1 = 8 Then
            ' Element 8 example: Label64 reads "Red", so RadioButton1 is checked and PictureBox2
            ' is painted Red. On OK, wertc is 1, and farben_converter paints Form3.PictureBox1 Red
            ' and keeps Label64 as "Red".
            If Form3.Label64.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label64.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label64.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label64.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label64.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label64.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label64.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label64.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label64.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' Example: Label64 reads "Rot". The result equals that of "Red": RadioButton1 is
            ' checked and PictureBox2 turns Red. After OK, Label64 reads "Red".
            If Form3.Label64.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label64.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label64.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label64.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label64.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label64.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label64.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label64.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label64.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 9 reads Label65, which is paired with Form3.PictureBox7 in farben_converter.
        If wert_1 = 9 Then
            ' Element 9 example: Label65 reads "Gray", so RadioButton8 is checked and PictureBox9
            ' is repainted with Color.Gray. On OK, wertc is 8, and farben_converter paints
            ' Form3.PictureBox7 Gray and writes "Gray" to Label65.
            If Form3.Label65.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label65.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label65.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label65.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label65.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label65.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label65.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label65.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label65.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label65. Example: "Schwarz" checks RadioButton7 and paints
            ' PictureBox8 Black. After OK, Form3.PictureBox7 is Black and Label65 reads "Black".
            If Form3.Label65.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label65.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label65.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label65.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label65.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label65.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label65.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label65.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label65.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 10 reads Label66, which is paired with Form3.PictureBox5 in farben_converter.
        If wert_1 = 10 Then
            ' Element 10 example: Label66 reads "White", so RadioButton9 is checked and
            ' PictureBox17 is painted White. On OK, wertc is 9, and farben_converter paints
            ' Form3.PictureBox5 White and writes "White" to Label66.
            If Form3.Label66.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label66.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label66.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label66.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label66.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label66.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label66.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label66.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label66.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label66. Example: "Weiss" gives the same White selection as the
            ' English test above, while "Weiß" matches neither list.
            If Form3.Label66.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label66.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label66.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label66.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label66.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label66.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label66.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label66.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label66.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

        End If

        ' Element 11 reads Label67, which is paired with Form3.PictureBox6 in farben_converter.
        If wert_1 = 11 Then
            ' Element 11 example: Label67 reads "Yellow", so RadioButton2 is checked and
            ' PictureBox3 is painted Yellow. On OK, wertc is 2, and farben_converter paints
            ' Form3.PictureBox6 Yellow and writes "Yellow" to Label67.
            If Form3.Label67.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label67.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label67.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label67.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label67.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label67.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label67.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label67.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label67.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label67. Example: "Blau" checks RadioButton5 and paints PictureBox6
            ' Blue. After OK, Form3.PictureBox6 is Blue and Label67 reads "Blue".
            If Form3.Label67.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label67.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label67.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label67.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label67.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label67.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label67.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label67.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label67.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If
        End If

        ' Element 12 reads Label68, which is paired with Form3.PictureBox2 in farben_converter.
        If wert_1 = 12 Then
            ' Element 12 example: Label68 reads "Green", so RadioButton3 is checked and
            ' PictureBox4 is painted LimeGreen. On OK, wertc is 3, and farben_converter paints
            ' Form3.PictureBox2 LimeGreen and writes "Green" to Label68.
            If Form3.Label68.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label68.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label68.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label68.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label68.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label68.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label68.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label68.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label68.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label68. Example: "Hellblau" checks RadioButton4 and paints
            ' PictureBox5 LightBlue. After OK, Label68 reads "Light Blue", with the space that the
            ' English test expects.
            If Form3.Label68.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label68.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label68.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label68.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label68.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label68.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label68.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label68.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label68.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If
        End If

        ' Element 13 reads Label69, which is paired with Form3.PictureBox3 in farben_converter.
        If wert_1 = 13 Then
            ' Element 13 example: Label69 reads "Blue", so RadioButton5 is checked and PictureBox6
            ' is painted Blue. On OK, wertc is 5, and farben_converter paints Form3.PictureBox3
            ' Blue and writes "Blue" to Label69.
            If Form3.Label69.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label69.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label69.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label69.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label69.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label69.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label69.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label69.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label69.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label69. Example: "Gelb" checks RadioButton2 and paints PictureBox3
            ' Yellow. After OK, Form3.PictureBox3 is Yellow and Label69 reads "Yellow".
            If Form3.Label69.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label69.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label69.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label69.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label69.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label69.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label69.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label69.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label69.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If
        End If

        ' Element 14 reads Label70, which is paired with Form3.PictureBox4 in farben_converter. It
        ' is the highest element number; any larger wert_1 matches no block.
        If wert_1 = 14 Then
            ' Element 14 example: Label70 reads "Cyan". The English test here and the German test
            ' below both fire, and both check RadioButton6 and paint PictureBox7 Cyan. On OK,
            ' wertc is 6, and farben_converter paints Form3.PictureBox4 Cyan and writes "Cyan" to
            ' Label70.
            If Form3.Label70.Text = "Red" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label70.Text = "Yellow" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label70.Text = "Green" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label70.Text = "Light Blue" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label70.Text = "Blue" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label70.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label70.Text = "Black" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label70.Text = "Gray" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label70.Text = "White" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If

            ' German tests for Label70. These are the last tests in Load, and with wert_1 outside
            ' 1..14, or 0 after a previous write-back, none of the blocks above has run either, so
            ' the selection stays as it was before Load.
            If Form3.Label70.Text = "Rot" Then
                RadioButton1.Checked = True
                PictureBox2.BackColor = Color.Red
            End If
            If Form3.Label70.Text = "Gelb" Then
                RadioButton2.Checked = True
                PictureBox3.BackColor = Color.Yellow
            End If
            If Form3.Label70.Text = "Grün" Then
                RadioButton3.Checked = True
                PictureBox4.BackColor = Color.LimeGreen
            End If
            If Form3.Label70.Text = "Hellblau" Then
                RadioButton4.Checked = True
                PictureBox5.BackColor = Color.LightBlue
            End If
            If Form3.Label70.Text = "Blau" Then
                RadioButton5.Checked = True
                PictureBox6.BackColor = Color.Blue
            End If
            If Form3.Label70.Text = "Cyan" Then
                RadioButton6.Checked = True
                PictureBox7.BackColor = Color.Cyan
            End If
            If Form3.Label70.Text = "Schwarz" Then
                RadioButton7.Checked = True
                PictureBox8.BackColor = Color.Black
            End If
            If Form3.Label70.Text = "Grau" Then
                RadioButton8.Checked = True
                PictureBox9.BackColor = Color.Gray
            End If
            If Form3.Label70.Text = "Weiss" Then
                RadioButton9.Checked = True
                PictureBox17.BackColor = Color.White
            End If
        End If

    End Sub

    ''' <summary>
    ''' A click on the bare form area closes the dialog without writing anything back. wertc and
    ''' wert_1 keep their values and farben_converter is not called, so Form3 keeps its current
    ''' colour for the element.
    ''' </summary>
    Private Sub Form5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Handles Me.Click fires only for clicks that land on the form itself. Clicks on the radio
        ' buttons, the swatches or Button28 go to those controls instead. If the dialog was opened
        ' with ShowDialog, this Close ends that call. Nothing in this handler sets DialogResult.
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK handler. It turns the checked button into a colour number 1..9 in the order
    ''' RadioButton1..9: Red, Yellow, Green, Light Blue, Blue, Cyan, Black, Gray, White.
    ''' farben_converter and the name lists in Load use the same order, so all three must be changed
    ''' together. The Ifs do not stop at the first match, so if more than one button were checked
    ''' the highest number would win. If none is checked, wertc keeps the value it already had.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click

        ' Example: the user checks RadioButton4. Only the RadioButton4 test is true, so wertc
        ' becomes 4, and farben_converter then writes Light Blue for the element in wert_1.
        ' Because the nine buttons form one group, normally exactly one of these tests is true.
        If RadioButton1.Checked Then wertc = 1

        If RadioButton2.Checked Then wertc = 2

        If RadioButton3.Checked Then wertc = 3

        If RadioButton4.Checked Then wertc = 4

        If RadioButton5.Checked Then wertc = 5

        If RadioButton6.Checked Then wertc = 6

        If RadioButton7.Checked Then wertc = 7

        If RadioButton8.Checked Then wertc = 8

        ' Number 9 for White matches the wertc = 9 case in every farben_converter block. A tenth
        ' colour would need a new number here, a new case in all fourteen write-back blocks and
        ' new name tests in both halves of each Load block.
        If RadioButton9.Checked Then wertc = 9

        ' Closing first does not lose the choice, because wertc is already set above and
        ' farben_converter reads no control of this form.
        Me.Close()

        ' farben_converter reads only wertc and wert_1 and writes only to Form3. It never touches
        ' a control of this form, so running it after Me.Close() does not depend on this form
        ' still being open. Anything added here that reads RadioButton1..9 or the swatches must
        ' run before the Close instead.
        farben_converter()

    End Sub

    ''' <summary>
    ''' Writes the chosen colour back to Form3 for the element in wert_1, setting both its colour
    ''' swatch and its colour label. The label always gets the English name, whatever the value of
    ''' language, so after one OK the label holds English text. Load matches both English and German
    ''' names, so either text reads back. If wert_1 is outside 1..14 or wertc is outside 1..9,
    ''' nothing is written, but both are still reset to 0 at the end.
    ''' </summary>
    Sub farben_converter()

        ' Each element writes to its own swatch/label pair on Form3, and the numbers in a pair do
        ' not match. Element 1 is PictureBox12/Label13, 2 is PictureBox11/Label58, 3 is
        ' PictureBox10/Label59, 4 is PictureBox9/Label60 and 5 is PictureBox8/Label61. Element 6
        ' is PictureBox13/Label62, 7 is PictureBox14/Label63, 8 is PictureBox1/Label64 and 9 is
        ' PictureBox7/Label65. Element 10 is PictureBox5/Label66, 11 is PictureBox6/Label67, 12 is
        ' PictureBox2/Label68, 13 is PictureBox3/Label69 and 14 is PictureBox4/Label70. Each label
        ' written here must be the same one Load reads for that element, or the dialog will not
        ' preselect the colour that was saved.
        If wert_1 = 1 Then
            ' wertc 1..9 follows RadioButton1..9. Each case sets the swatch and the label
            ' together, so the colour shown and the name stored stay paired for the element.
            If wertc = 1 Then
                ' Worked example: with wert_1 = 1 and wertc = 6, every case except the wertc 6
                ' case is skipped. That case paints Form3.PictureBox12 Cyan and sets Label13 to
                ' "Cyan". The wertc cases are independent Ifs, but wertc holds one number, so at
                ' most one of them fires.
                Form3.PictureBox12.BackColor = Color.Red
                Form3.Label13.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox12.BackColor = Color.Yellow
                Form3.Label13.Text = "Yellow"
            End If
            If wertc = 3 Then
                ' The text "Green" is paired with Color.LimeGreen, the same value Load paints on
                ' this form's Green swatch. The label therefore names the colour by its button
                ' caption, not by the Color member.
                Form3.PictureBox12.BackColor = Color.LimeGreen
                Form3.Label13.Text = "Green"
            End If
            If wertc = 4 Then
                ' "Light Blue" is written with a space, exactly the string that Load's English
                ' test compares. If this text were changed, reopening the dialog would no longer
                ' preselect Light Blue for this element.
                Form3.PictureBox12.BackColor = Color.LightBlue
                Form3.Label13.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox12.BackColor = Color.Blue
                Form3.Label13.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox12.BackColor = Color.Cyan
                Form3.Label13.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox12.BackColor = Color.Black
                Form3.Label13.Text = "Black"
            End If
            If wertc = 8 Then
                ' The Gray case paints Color.Gray, and the label "Gray" is what Load's English
                ' test for RadioButton8 looks for on the next open.
                Form3.PictureBox12.BackColor = Color.Gray
                Form3.Label13.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox12.BackColor = Color.White
                Form3.Label13.Text = "White"
            End If
        End If

        ' Element 2 writes Label58, the label Load reads when wert_1 is 2.
        If wert_1 = 2 Then
            ' Element 2 example: wertc 8 paints Form3.PictureBox11 Gray and writes "Gray" to
            ' Label58. Reopening the dialog for element 2 then matches the English "Gray" test and
            ' checks RadioButton8.
            If wertc = 1 Then
                Form3.PictureBox11.BackColor = Color.Red
                Form3.Label58.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox11.BackColor = Color.Yellow
                Form3.Label58.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox11.BackColor = Color.LimeGreen
                Form3.Label58.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox11.BackColor = Color.LightBlue
                Form3.Label58.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox11.BackColor = Color.Blue
                Form3.Label58.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox11.BackColor = Color.Cyan
                Form3.Label58.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox11.BackColor = Color.Black
                Form3.Label58.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox11.BackColor = Color.Gray
                Form3.Label58.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox11.BackColor = Color.White
                Form3.Label58.Text = "White"
            End If
        End If

        ' Worked example: with wert_1 = 3 and Label59 reading "Grün", Load checks RadioButton3 and
        ' paints this form's PictureBox4 LimeGreen. After OK, wertc is 3, and this block writes
        ' LimeGreen to Form3.PictureBox10 and "Green" to Label59.
        If wert_1 = 3 Then
            If wertc = 1 Then
                Form3.PictureBox10.BackColor = Color.Red
                Form3.Label59.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox10.BackColor = Color.Yellow
                Form3.Label59.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox10.BackColor = Color.LimeGreen
                Form3.Label59.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox10.BackColor = Color.LightBlue
                Form3.Label59.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox10.BackColor = Color.Blue
                Form3.Label59.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox10.BackColor = Color.Cyan
                Form3.Label59.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox10.BackColor = Color.Black
                Form3.Label59.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox10.BackColor = Color.Gray
                Form3.Label59.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox10.BackColor = Color.White
                Form3.Label59.Text = "White"
            End If
        End If

        ' Form3.PictureBox9 is Form3's swatch for element 4, not this form's Gray swatch of the
        ' same name. The names PictureBox1..9 exist on both forms, so keep the Form3 prefix on
        ' every one of them here.
        If wert_1 = 4 Then
            ' Element 4 example: wertc 2 paints Form3.PictureBox9 Yellow and writes "Yellow" to
            ' Label60. Load's element 4 block reads that label back and checks RadioButton2.
            If wertc = 1 Then
                Form3.PictureBox9.BackColor = Color.Red
                Form3.Label60.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox9.BackColor = Color.Yellow
                Form3.Label60.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox9.BackColor = Color.LimeGreen
                Form3.Label60.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox9.BackColor = Color.LightBlue
                Form3.Label60.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox9.BackColor = Color.Blue
                Form3.Label60.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox9.BackColor = Color.Cyan
                Form3.Label60.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox9.BackColor = Color.Black
                Form3.Label60.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox9.BackColor = Color.Gray
                Form3.Label60.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox9.BackColor = Color.White
                Form3.Label60.Text = "White"
            End If
        End If

        ' Element 5 writes Label61, the label Load reads when wert_1 is 5.
        If wert_1 = 5 Then
            ' Element 5 example: wertc 9 paints Form3.PictureBox8 White and writes "White" to
            ' Label61. Form3.PictureBox8 is a different control from this form's Black swatch of
            ' the same name.
            If wertc = 1 Then
                Form3.PictureBox8.BackColor = Color.Red
                Form3.Label61.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox8.BackColor = Color.Yellow
                Form3.Label61.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox8.BackColor = Color.LimeGreen
                Form3.Label61.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox8.BackColor = Color.LightBlue
                Form3.Label61.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox8.BackColor = Color.Blue
                Form3.Label61.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox8.BackColor = Color.Cyan
                Form3.Label61.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox8.BackColor = Color.Black
                Form3.Label61.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox8.BackColor = Color.Gray
                Form3.Label61.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox8.BackColor = Color.White
                Form3.Label61.Text = "White"
            End If
        End If

        ' Elements 6 and 7 use Form3.PictureBox13 and PictureBox14. These are the only Form3
        ' swatches here whose names do not also exist on this form.
        If wert_1 = 6 Then
            ' Element 6 example: wertc 1 paints Form3.PictureBox13 Red and writes "Red" to
            ' Label62. Load's element 6 block reads Label62 back, so the two must stay paired.
            If wertc = 1 Then
                Form3.PictureBox13.BackColor = Color.Red
                Form3.Label62.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox13.BackColor = Color.Yellow
                Form3.Label62.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox13.BackColor = Color.LimeGreen
                Form3.Label62.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox13.BackColor = Color.LightBlue
                Form3.Label62.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox13.BackColor = Color.Blue
                Form3.Label62.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox13.BackColor = Color.Cyan
                Form3.Label62.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox13.BackColor = Color.Black
                Form3.Label62.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox13.BackColor = Color.Gray
                Form3.Label62.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox13.BackColor = Color.White
                Form3.Label62.Text = "White"
            End If
        End If

        ' Element 7 example: wertc 4 paints Form3.PictureBox14 LightBlue and writes "Light Blue"
        ' to Label63, which Load's element 7 block reads back.
        If wert_1 = 7 Then
            If wertc = 1 Then
                Form3.PictureBox14.BackColor = Color.Red
                Form3.Label63.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox14.BackColor = Color.Yellow
                Form3.Label63.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox14.BackColor = Color.LimeGreen
                Form3.Label63.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox14.BackColor = Color.LightBlue
                Form3.Label63.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox14.BackColor = Color.Blue
                Form3.Label63.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox14.BackColor = Color.Cyan
                Form3.Label63.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox14.BackColor = Color.Black
                Form3.Label63.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox14.BackColor = Color.Gray
                Form3.Label63.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox14.BackColor = Color.White
                Form3.Label63.Text = "White"
            End If
        End If

        ' Form3.PictureBox1 is element 8's swatch on Form3. This form's PictureBox1 is the image
        ' panel, which is never recoloured.
        If wert_1 = 8 Then
            ' Element 8 example: wertc 7 paints Form3.PictureBox1 Black and writes "Black" to
            ' Label64. On the next open for element 8, Load checks RadioButton7.
            If wertc = 1 Then
                Form3.PictureBox1.BackColor = Color.Red
                Form3.Label64.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox1.BackColor = Color.Yellow
                Form3.Label64.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox1.BackColor = Color.LimeGreen
                Form3.Label64.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox1.BackColor = Color.LightBlue
                Form3.Label64.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox1.BackColor = Color.Blue
                Form3.Label64.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox1.BackColor = Color.Cyan
                Form3.Label64.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox1.BackColor = Color.Black
                Form3.Label64.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox1.BackColor = Color.Gray
                Form3.Label64.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox1.BackColor = Color.White
                Form3.Label64.Text = "White"
            End If
        End If

        ' Element 9 writes Form3.PictureBox7, not this form's Cyan swatch of the same name.
        ' Example: wertc 3 paints it LimeGreen and writes "Green" to Label65.
        If wert_1 = 9 Then
            If wertc = 1 Then
                Form3.PictureBox7.BackColor = Color.Red
                Form3.Label65.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox7.BackColor = Color.Yellow
                Form3.Label65.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox7.BackColor = Color.LimeGreen
                Form3.Label65.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox7.BackColor = Color.LightBlue
                Form3.Label65.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox7.BackColor = Color.Blue
                Form3.Label65.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox7.BackColor = Color.Cyan
                Form3.Label65.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox7.BackColor = Color.Black
                Form3.Label65.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox7.BackColor = Color.Gray
                Form3.Label65.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox7.BackColor = Color.White
                Form3.Label65.Text = "White"
            End If
        End If

        ' Element 10 writes Form3.PictureBox5, not this form's Light Blue swatch of the same name.
        ' Example: wertc 5 paints it Blue and writes "Blue" to Label66.
        If wert_1 = 10 Then
            If wertc = 1 Then
                Form3.PictureBox5.BackColor = Color.Red
                Form3.Label66.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox5.BackColor = Color.Yellow
                Form3.Label66.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox5.BackColor = Color.LimeGreen
                Form3.Label66.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox5.BackColor = Color.LightBlue
                Form3.Label66.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox5.BackColor = Color.Blue
                Form3.Label66.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox5.BackColor = Color.Cyan
                Form3.Label66.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox5.BackColor = Color.Black
                Form3.Label66.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox5.BackColor = Color.Gray
                Form3.Label66.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox5.BackColor = Color.White
                Form3.Label66.Text = "White"
            End If
        End If

        ' Element 11 writes Form3.PictureBox6, not this form's Blue swatch of the same name.
        ' Example: wertc 6 paints it Cyan and writes "Cyan" to Label67.
        If wert_1 = 11 Then
            If wertc = 1 Then
                Form3.PictureBox6.BackColor = Color.Red
                Form3.Label67.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox6.BackColor = Color.Yellow
                Form3.Label67.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox6.BackColor = Color.LimeGreen
                Form3.Label67.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox6.BackColor = Color.LightBlue
                Form3.Label67.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox6.BackColor = Color.Blue
                Form3.Label67.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox6.BackColor = Color.Cyan
                Form3.Label67.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox6.BackColor = Color.Black
                Form3.Label67.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox6.BackColor = Color.Gray
                Form3.Label67.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox6.BackColor = Color.White
                Form3.Label67.Text = "White"
            End If
        End If

        ' Element 12 writes Form3.PictureBox2, not this form's Red swatch of the same name.
        ' Example: wertc 9 paints it White and writes "White" to Label68.
        If wert_1 = 12 Then
            If wertc = 1 Then
                Form3.PictureBox2.BackColor = Color.Red
                Form3.Label68.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox2.BackColor = Color.Yellow
                Form3.Label68.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox2.BackColor = Color.LimeGreen
                Form3.Label68.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox2.BackColor = Color.LightBlue
                Form3.Label68.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox2.BackColor = Color.Blue
                Form3.Label68.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox2.BackColor = Color.Cyan
                Form3.Label68.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox2.BackColor = Color.Black
                Form3.Label68.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox2.BackColor = Color.Gray
                Form3.Label68.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox2.BackColor = Color.White
                Form3.Label68.Text = "White"
            End If
        End If

        ' Element 13 writes Form3.PictureBox3, not this form's Yellow swatch of the same name.
        ' Example: wertc 7 paints it Black and writes "Black" to Label69.
        If wert_1 = 13 Then
            If wertc = 1 Then
                Form3.PictureBox3.BackColor = Color.Red
                Form3.Label69.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox3.BackColor = Color.Yellow
                Form3.Label69.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox3.BackColor = Color.LimeGreen
                Form3.Label69.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox3.BackColor = Color.LightBlue
                Form3.Label69.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox3.BackColor = Color.Blue
                Form3.Label69.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox3.BackColor = Color.Cyan
                Form3.Label69.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox3.BackColor = Color.Black
                Form3.Label69.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox3.BackColor = Color.Gray
                Form3.Label69.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox3.BackColor = Color.White
                Form3.Label69.Text = "White"
            End If
        End If

        ' Element 14 writes Form3.PictureBox4, which is a different control from this form's Green
        ' swatch PictureBox4.
        If wert_1 = 14 Then
            ' Element 14 example: wertc 8 paints Form3.PictureBox4 Gray and writes "Gray" to
            ' Label70. This is the last block, so a wert_1 above 14 falls through every block to
            ' the resets below.
            If wertc = 1 Then
                Form3.PictureBox4.BackColor = Color.Red
                Form3.Label70.Text = "Red"
            End If
            If wertc = 2 Then
                Form3.PictureBox4.BackColor = Color.Yellow
                Form3.Label70.Text = "Yellow"
            End If
            If wertc = 3 Then
                Form3.PictureBox4.BackColor = Color.LimeGreen
                Form3.Label70.Text = "Green"
            End If
            If wertc = 4 Then
                Form3.PictureBox4.BackColor = Color.LightBlue
                Form3.Label70.Text = "Light Blue"
            End If
            If wertc = 5 Then
                Form3.PictureBox4.BackColor = Color.Blue
                Form3.Label70.Text = "Blue"
            End If
            If wertc = 6 Then
                Form3.PictureBox4.BackColor = Color.Cyan
                Form3.Label70.Text = "Cyan"
            End If
            If wertc = 7 Then
                Form3.PictureBox4.BackColor = Color.Black
                Form3.Label70.Text = "Black"
            End If
            If wertc = 8 Then
                Form3.PictureBox4.BackColor = Color.Gray
                Form3.Label70.Text = "Gray"
            End If
            If wertc = 9 Then
                Form3.PictureBox4.BackColor = Color.White
                Form3.Label70.Text = "White"
            End If
        End If

        ' Both values go back to 0 after every write-back. With wert_1 at 0 the next Load matches
        ' no element and changes no selection, so whoever opens this dialog must set wert_1 to
        ' 1..14 each time beforehand. With wertc at 0 a second call writes nothing to Form3.
        wertc = 0
        ' Both resets run even when no block matched. For example, wert_1 = 15 with wertc = 3
        ' writes nothing to Form3 yet still clears both values. Nothing reads either value between
        ' the two assignments, so their order does not matter.
        wert_1 = 0

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub
End Class
