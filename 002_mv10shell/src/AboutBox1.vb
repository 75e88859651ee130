' Reads startup settings from cmdname.txt, shows them on Screen1, then embeds another program's
' top-level window in this form. The window is found by a title built from the file's values,
' becomes a child of this form and is maximized. Its handle is kept in lhwnd. When the form closes
' it is detached again.
Imports System
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices 'API

Public NotInheritable Class AboutBox1
    Private Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Private Declare Function FindWindow Lib "user32.dll" Alias "FindWindowA" (ByVal lpClassName As Int32, ByVal lpWindowName As String) As Int32
    Private Declare Function ShowWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal flag As Integer) As IntPtr
    ''' <summary>
    ''' These are ShowWindow commands for the embedded window: maximize on load, normal on release.
    ''' </summary>
    Const SW_MAXIMIZE = 3
    Const SW_NORMAL = 1
    Dim window As String
    Dim hwnd As Integer
    ''' <summary>
    ''' Set at load and reused on closing; it is zero when no window with the built title exists.
    ''' </summary>
    Dim lhwnd As IntPtr


    Private Sub AboutBox1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the embedded window while this form's handle still exists, so the window
        ' returns to the top level.
        ReleaseApplicationAsChild()

    End Sub


    'Die Verwaltung des Vaterfensters
    Private Sub ReleaseApplicationAsChild()
        'Unser Parent soll wieder ein ganz normales Window werden
        Call SetParent(lhwnd, 0)
        'Und wir nehmen den Task wieder in die Taskliste auf
        Call ShowWindow(lhwnd, SW_NORMAL)
    End Sub

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Screen1.Show() 'im Hintergrund

        Call SetApplicationAsChild(Me)

    End Sub
    'Die Verwaltung des Vaterfensters
    Private Sub SetApplicationAsChild(ByVal p As Form)
        ' p = Parent-Form-Object = DIESES Fenster

        ' Holen des Handles des Automatenfensters: 
        Dim found As Boolean
        found = False

        ' The flag is set on the first pass, so this runs once: it pumps pending messages and
        ' pauses 30 ms before the file is read.
        Do
            Application.DoEvents()
            Thread.Sleep(30)
            found = True
        Loop Until found = True

        If Dir("cmdname.txt", FileAttribute.Normal) <> "" Then
            Dim FileInfo As System.IO.FileInfo = New System.IO.FileInfo("cmdname.txt")
            Const FILE_NAME As String = "cmdname.txt"
            Dim data As String

            ' The reads depend on line order: language, structure text, command name, two textbox
            ' values, beep value. Val turns non-numeric text into 0.
            Dim objReader As New System.IO.StreamReader(FILE_NAME)
            data = objReader.ReadLine
            language = Val(data)

            structure_text = objReader.ReadLine

            cmd_name = objReader.ReadLine

            inpsolver_textbox1 = objReader.ReadLine
            inpsolver_textbox2 = objReader.ReadLine

            data = objReader.ReadLine
            beep_ton = Val(data)

            ' For example, "a", "b" and "c" give "ab c". FindWindow needs an exact title match.
            window = cmd_name + inpsolver_textbox1 + " " + inpsolver_textbox2

            ' Language 0 keeps the designer's German captions; any other value switches to
            ' English.
            If language <> 0 Then
                Screen1.Button2.Text = "Cancel"
                Screen1.Label2.Text = "Runtime:"
                Screen1.Button1.Text = "Start Posprocessing MEANS V10"
            End If
            If language = 0 Then
                Screen1.Label1.Text = "FEM-Projekt: " + inpsolver_textbox2
            Else
                Screen1.Label1.Text = "FEM-Project: " + inpsolver_textbox2
            End If
            Screen1.Label3.Text = structure_text

            Screen1.Label7.Visible = True
            Screen1.Timer1.Enabled = True

            Screen1.Reset()
            Screen1.Timer1.Start()

            objReader.Close()
        Else
            ' The application ends here.
            MsgBox("cmdname nicht gefunden!")
            End
        End If

        ' Das Handle des Automatenfensters herausholen
        lhwnd = CType(FindWindow(0, window), IntPtr)
        ' If nothing matched, nothing is embedded and the form takes Screen1's height instead.
        If lhwnd <> 0 Then
            Call SetParent(lhwnd, CType(p.Handle, Integer)) ' Es hat wirklich geklappt 
            Call ShowWindow(lhwnd, SW_MAXIMIZE)
        Else
            Me.Height = Screen1.Height
            Exit Sub
        End If
    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
