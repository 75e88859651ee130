' Sets up the form's startup state. On load it moves the working directory to the application
' folder and runs the loading routines. When language equals 1 it relabels the controls in
' English. It then reads an optional job file that pre-fills the FEM, STA and DXF path boxes. The
' order in Form3_Load matters: fem2dxf_einladen runs after the wert check, so job file paths
' replace any paths set there, and its relative Dir call depends on the current directory having
' been set first.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls are declared WithEvents so that handlers with Handles clauses in this class can
    ''' attach to them; TextBox16 and Label56 are Public rather than Friend, so code outside the
    ''' assembly can reach them as well.
    ''' </summary>
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox16 As System.Windows.Forms.TextBox
    Public WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Button34 As System.Windows.Forms.Button


    ''' <summary>
    ''' Replaces the interface captions and some combo box lists with English text only when
    ''' language equals 1; for any other value every control keeps the text it already has.
    ''' </summary>
    Sub english_version()

        If language = 1 Then
            Label5.Text = "DXF-Input-File:"
            Label1.Text = "FEM-Structure-File:"
            Label3.Text = "STEP 1"
            Button6.Text = "Search DXF"

            Button17.Text = "Generate Names"
            Button5.Text = "Generate FEM-File from DXF-File"


            Label2.Text = "STA-Result-File:"
            Label6.Text = "STEP 2"
            Button18.Text = "Start FEM-Solver and create STA-File"

            Label4.Text = "DXF-Output-File:"
            Label7.Text = "STEP 3"
            Button8.Text = "Create DXF-File from Results"

            ' Tab pages are addressed by index, so index 2 is the page captioned DXF Output, which
            ' is the page SelectTab(2) opens elsewhere in this class.
            TabControl1.TabPages(0).Text = "Main Program"
            TabControl1.TabPages(1).Text = "DXF Layers"
            TabControl1.TabPages(2).Text = "DXF Output"

            Button3.Text = "Start DXF with CAD"
            Button23.Text = "Start FEM with CAD"
            Button4.Text = "Start FEM with MEANS"
            Button22.Text = "Start FEM with Editor"
            Button15.Text = "Search DXF"
            Button7.Text = "Start DXF with CAD"
            Button24.Text = "Start DXF with Editor"
            Button10.Text = "Search"
            Button11.Text = "Search"
            Button2.Text = "Search"
            Button1.Text = "Quit"
            Button26.Text = "License"

            CheckBox1.Text = "FEM Model"
            CheckBox6.Text = "Edge Model"
            CheckBox14.Text = "Boundary Conditions"
            CheckBox15.Text = "Loads"
            Label10.Text = "Load Case"
            CheckBox11.Text = "Node numbering"
            CheckBox12.Text = "Element numbering"
            CheckBox13.Text = "Element groups numbering"
            Label71.Text = "Font-Size"
            Label72.Text = "Units"
            CheckBox9.Text = "Checks"
            Button27.Text = "Save and Return"

            CheckBox4.Text = "Stress Contour"
            CheckBox3.Text = "Stress Values"
            CheckBox2.Text = "Displacements"
            Label73.Text = "Displacement Factor="
            CheckBox5.Text = "Displacement Values"
            CheckBox7.Text = "Reaction Forces"
            CheckBox8.Text = "Min- and Max-Values"

            Label9.Text = "Legend with 7 Colors"
            Button29.Text = "Load Legend"
            Button30.Text = "Save Legend"

            Label14.Text = "Path for CAD-System:"
            Label15.Text = "Path for FEM-System:"
            Label12.Text = "Path for Editor:"

            Label16.Text = "MESH"
            Label31.Text = "MATER"
            Label38.Text = "BC"
            Label25.Text = "LOAD"

            Label17.Text = "Element type:"
            Label18.Text = "Refine:"
            Label19.Text = "Snap Radius:"
            Label53.Text = "Z-Value:"

            Label30.Text = "Youngs modulus:"
            Label29.Text = "Poisson Ratio:"
            Label28.Text = "Thickness:"
            Label32.Text = "Density:"

            Label40.Text = "Displacment Vx:"
            Label37.Text = "Rotation Dx:"
            Label33.Text = "Displacment Vy:"
            Label35.Text = "Rotation Dy:"
            Label34.Text = "Displacment Vz:"
            Label36.Text = "Rotation Dz:"

            Label47.Text = "Clamped in X Direction:"
            Label46.Text = "BC_VX0"

            Label43.Text = "Clamped in Z Direction:"
            Label42.Text = "BC_VZ0"
            Label41.Text = "Clamped fixed 2D-Plane:"
            Label39.Text = "BC_vx0_vy0"
            Label45.Text = "Clamped fixed 2D-Plate:"
            Label44.Text = "BC_vz0_dx0_dy0"

            ' These example layer names are display text only; nothing in this class parses them.
            Label49.Text = "e.g. Surface Load: LOAD_LF1_qz-3kNm-2_LF4_qz-1.5"
            Label51.Text = "e.g. Line Load: LOAD_LF3_lx-0.1Nm-2_LF6_ly-3"
            Label50.Text = "e.g. Point Load: LOAD_LF1_Fx-1500N_LF3_Fy3000N"
            Label52.Text = "e.g. Gravitation: LOAD_LF3_Gy-981ms-2"
            Button9.Text = "Save Default.txt"

            Label20.Text = "Layer Example with a Preset:"
            Label21.Text = "MESH"
            Label22.Text = "Layer Example without a Preset:"
            Label23.Text = "MESH_QUA4S_V4x4_F0.15"
            Label27.Text = "Layer Example with a Preset:"
            Label26.Text = "MATER"
            Label54.Text = "Layer Example without a Preset:"
            Label24.Text = "Design: MATER_STEEL_E210000_MPA_P0.3_D6mm"
            Label48.Text = "Architecture: MATER_EG2_E3E+7kNm-2_P0.2_D0.4m"


            Label8.Text = "DXF-Postprocessing from FEM-System MEANS V11"
            Label55.Text = "FEM-Structure-File:"
            Label56.Text = "STA-Result-File:"
            Label57.Text = "DXF-File with Results:"
            Button16.Text = "Search FEM"
            Button21.Text = "Settings"
            Button13.Text = "Create DXF-File from FEM- and STA-File"
            Button19.Text = "Start CAD-System with DXF-File"
            ' Setting Text only changes the shown text and does not select an item, so it is safe
            ' to do before the list is rebuilt below.
            ComboBox8.Text = "v.Mises Stress"

            ' Each Remove looks up an item with equal text and does nothing when there is none, so
            ' the German entries disappear if present and the calls are harmless otherwise.
            ComboBox8.Items.Remove("v.Mises-Vergleichsspannung")
            ComboBox8.Items.Remove("SIGXX")
            ComboBox8.Items.Remove("SIGYY")
            ComboBox8.Items.Remove("SIGZZ")
            ComboBox8.Items.Remove("SIGXY")
            ComboBox8.Items.Remove("SIGXZ")
            ComboBox8.Items.Remove("SIGYZ")
            ComboBox8.Items.Remove("S1 Zug-Hauptspannung")
            ComboBox8.Items.Remove("S3 Druck-Hauptspannung")
            ComboBox8.Items.Remove("Biegemoment MXX")
            ComboBox8.Items.Remove("Biegemoment MYY")
            ComboBox8.Items.Remove("Biegemoment MXY")
            ComboBox8.Items.Remove("Querkraft QXZ")
            ComboBox8.Items.Remove("Querkraft QYZ")

            ' Add appends at the end, so the English entries follow any items that were not
            ' removed, in exactly this order; code that reads the selection by index sees this
            ' order.
            ComboBox8.Items.Add("v.Mises Stress")
            ComboBox8.Items.Add("SIGXX")
            ComboBox8.Items.Add("SIGYY")
            ComboBox8.Items.Add("SIGZZ")
            ComboBox8.Items.Add("SIGXY")
            ComboBox8.Items.Add("SIGYZ")
            ComboBox8.Items.Add("SIGXZ")
            ComboBox8.Items.Add("S1 Principal Stress")
            ComboBox8.Items.Add("S3 Principal Stress")
            ComboBox8.Items.Add("Bending Moment MXX")
            ComboBox8.Items.Add("Bending Moment MYY")
            ComboBox8.Items.Add("Bending Moment MXY")
            ComboBox8.Items.Add("Shear Force QXZ")
            ComboBox8.Items.Add("Shear Force QYZ")

            ComboBox11.Text = "in Y-Direction"
            ComboBox11.Items.Remove("in X-Richtung")
            ComboBox11.Items.Remove("in Y-Richtung")
            ComboBox11.Items.Remove("in Z-Richtung")
            ComboBox11.Items.Add("in X-Direction")
            ComboBox11.Items.Add("in Y-Direction")
            ComboBox11.Items.Add("in Z-Direction")

            ' Only this one German entry is exchanged; other ComboBox12 items keep their positions
            ' and "no Unit" is appended at the end.
            ComboBox12.Items.Remove("keine Einheiten")
            ComboBox12.Items.Add("no Unit")
            Button34.Text = "Flip Colors"

        End If
    End Sub


    ''' <summary>
    ''' Load handler that fixes the working directory first, because fem2dxf_einladen and the
    ''' relative Dir call in it resolve names against the current directory.
    ''' </summary>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' BaseDirectory is the running application's folder and ends with a path separator; its
        ' first character is passed to ChDrive, so for an application folder on drive C the drive
        ' becomes C before ChDir.
        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)

        Call pfade_einladen()
        Call default_einladen()

        ' setting_einladen runs after english_version, so any caption or list change it makes is
        ' applied on top of the English text.
        Call english_version()
        Call setting_einladen()
        ' idemo is reset to 0 on every load of this form.
        idemo = 0
        ' When wert equals 150 the three path boxes get fixed sample paths and the third tab is
        ' selected; these untyped locals are separate from the fem_name, sta_name and dxf_name
        ' that fem2dxf_einladen assigns.
        If wert = 150 Then
            Dim fem_name, sta_name, dxf_name
            fem_name = "c:\projekte\carport\carport1.fem"
            sta_name = "c:\projekte\exzenterbolzen\Eccentric-Bolt.sta"
            dxf_name = "c:\projekte\carport\carportb.dxf"
            TextBox15.Text = fem_name
            TextBox16.Text = sta_name
            TextBox17.Text = dxf_name
            TabControl1.SelectTab(2)

        End If

        ' Runs after the block above, so paths from a valid job file replace the fixed ones.
        Call fem2dxf_einladen()
        Call sichern.CheckTestVersion()



    End Sub
    ''' <summary>
    ''' Reads a single-use file named jobfile in the application folder: the first line must be MMO
    ''' and the second is a FEM path from which the STA and DXF paths are derived.
    ''' </summary>
    Sub fem2dxf_einladen()

        sAppPath1 = System.AppDomain.CurrentDomain.BaseDirectory
        ' From here on any runtime error transfers to l0, so a missing jobfile, which makes the
        ' StreamReader constructor fail, ends the sub quietly with all text boxes unchanged.
        On Error GoTo l0
        ChDrive(Mid(sAppPath1, 1, 1))
        ChDir(sAppPath1)
        sapppath1_haupt = sAppPath1
        Dim i1, tx
        Dim istart

        Dim f1, s1
        Dim s_name As String
        i1 = 0

        s_name = sapppath1_haupt & "jobfile"

        Dim finfo As New System.IO.FileInfo(s_name)
        Dim sf1 As New System.IO.StreamReader(s_name)
        fem_name = sf1.ReadLine
        ' A first line other than MMO closes and deletes the job file without loading anything
        ' from it.
        If fem_name = "MMO" Then
        Else
            ' The reader is closed before Kill because the open stream still holds the file.
            sf1.Close()
            Kill(s_name)
            Exit Sub
        End If

        ' Dir gets a relative name, so it checks the current directory set above; if a file named
        ' screenxy exists there, the third tab is selected.
        If Dir("screenxy") <> "" Then
            TabControl1.SelectTab(2)
        End If



        ' The second line is the FEM path. The Mid statements below overwrite its last three
        ' characters one at a time without changing its length: for C:\p\frame.fem, of length 14,
        ' positions 14, 13 and 12 become A, T and S, giving C:\p\frame.STA.
        fem_name = sf1.ReadLine
        Dim fstring0 As String = fem_name
        Dim fstringLen0 As Integer
        fstringLen0 = Len(fstring0)
        sta_name = fem_name
        ' A path shorter than three characters, or a missing second line, gives a start position
        ' below 1. This raises an error and jumps to l0 before the boxes are filled and before the
        ' job file is deleted.
        Mid(sta_name, fstringLen0) = "A"
        Mid(sta_name, fstringLen0 - 1) = "T"
        Mid(sta_name, fstringLen0 - 2) = "S"

        ' The DXF path is built the same way, so frame.fem becomes frame.DXF; the result only
        ' carries a proper extension when the FEM path ends in a three-letter extension.
        dxf_name = fem_name
        Mid(dxf_name, fstringLen0) = "F"
        Mid(dxf_name, fstringLen0 - 1) = "X"
        Mid(dxf_name, fstringLen0 - 2) = "D"
        TextBox15.Text = fem_name
        TextBox16.Text = sta_name
        TextBox17.Text = dxf_name
        sf1.Close()
        ' Deleting the job file after use means a later load only pre-fills the paths if a new job
        ' file has been written in the meantime.
        Kill(s_name)
' Error target, also reached normally after a successful read; nothing follows it, so the sub
' simply returns.
l0:

    End Sub


End Class
