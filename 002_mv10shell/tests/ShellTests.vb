Imports System.Threading
Imports mv10_shell

''' <summary>
''' Tests the shell. Each form test writes cmdname.txt into a fresh temporary folder, makes it the
''' current folder and runs its body on an STA thread. Showing AboutBox1 there is expected to fill
''' Screen1 from that file. The tests check the German and English labels, that the run time counts
''' up and Reset clears it, and that a window titled like the solver is placed under the shell and
''' released when the shell closes, using X11 parent queries. A last test starts the shell as its
''' own mono process without cmdname.txt and waits for its message window.
''' </summary>
Public Class ShellTests
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer

    ' Runs the body on a thread of its own, with cmdname.txt holding these lines in the current folder.
    Private Sub MitCmdname(ByVal zeilen() As String, ByVal body As Action)
        Dim ordner As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(ordner)
        File.WriteAllLines(Path.Combine(ordner, "cmdname.txt"), zeilen)
        Dim alt As String = Environment.CurrentDirectory
        ' The current folder is switched before the thread starts and restored only after Join, so
        ' the body sees this cmdname.txt for its whole run.
        Environment.CurrentDirectory = ordner
        Dim fehler As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    ' An exception on the side thread would not fail the test, so
                                    ' it is kept here and rethrown with its full text after Join.
                                    fehler = ex
                                End Try
                            End Sub)
        ' Windows Forms controls need a single-threaded apartment.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        Environment.CurrentDirectory = alt
        If fehler IsNot Nothing Then Throw New Exception(fehler.ToString())
    End Sub

    Private Sub Warten(ByVal sekunden As Double)
        Dim ende As Date = Now.AddSeconds(sekunden)
        While Now < ende
            ' DoEvents every 20 ms lets timer ticks and window events on this thread run during
            ' the wait; a plain Sleep would block Timer1.
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub Cmdname_erreicht_Screen1_deutsch_und_englisch()
        MitCmdname({"0", "Platte 3x3", "MEANS ", "V10", "platte", "0"},
                   Sub()
                       Dim f As AboutBox1 = Global.mv10_shell.My.MyProject.Forms.AboutBox1
                       f.Show()
                       Dim s As Screen1 = Global.mv10_shell.My.MyProject.Forms.Screen1
                       Assert.Equal("FEM-Projekt: platte", s.Label1.Text)
                       Assert.Equal("Platte 3x3", s.Label3.Text)
                       Assert.Equal("Laufzeit:", s.Label2.Text)
                       Assert.True(s.Label7.Visible)
                       f.Close()
                   End Sub)
        MitCmdname({"1", "Plate", "MEANS ", "V10", "plate", "0"},
                   Sub()
                       Dim f As AboutBox1 = Global.mv10_shell.My.MyProject.Forms.AboutBox1
                       f.Show()
                       Dim s As Screen1 = Global.mv10_shell.My.MyProject.Forms.Screen1
                       Assert.Equal("FEM-Project: plate", s.Label1.Text)
                       Assert.Equal("Runtime:", s.Label2.Text)
                       Assert.Equal("Cancel", s.Button2.Text)
                       f.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub Laufzeit_zaehlt_und_Reset_setzt_sie_zurueck()
        MitCmdname({"0", "Platte", "MEANS ", "V10", "platte", "0"},
                   Sub()
                       Dim f As AboutBox1 = Global.mv10_shell.My.MyProject.Forms.AboutBox1
                       f.Show()
                       Dim s As Screen1 = Global.mv10_shell.My.MyProject.Forms.Screen1
                       Assert.Equal("00:00:00", s.Label7.Text)
                       ' With a 1000 ms interval, 2.5 seconds allow two ticks, so
                       ' TimeSpan.FromSeconds(2) shows as 00:00:02.
                       Warten(2.5)
                       Assert.Equal("00:00:02", s.Label7.Text)
                       s.Reset()
                       Assert.Equal("00:00:00", s.Label7.Text)
                       f.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub Solverfenster_wird_eingebettet_und_beim_Schliessen_freigegeben()
        MitCmdname({"0", "Platte", "MEANS ", "V10", "platte", "0"},
                   Sub()
                       Dim solver As New Form With {.Text = "MEANS V10 platte"}
                       solver.Show()
                       Warten(0.5)
                       Dim fenster As IntPtr = solver.Handle
                       Dim f As AboutBox1 = Global.mv10_shell.My.MyProject.Forms.AboutBox1
                       f.Show()
                       Warten(0.5)
                       Dim shell As IntPtr = f.Handle
                       ' Two steps up from the client window, past its frame, must lead to the
                       ' shell's own handle.
                       Assert.Equal(shell, Elternfenster(Elternfenster(fenster)))
                       f.Close()
                       Warten(0.5)
                       Assert.NotEqual(shell, Elternfenster(Elternfenster(fenster)))
                   End Sub)
    End Sub

    <Fact>
    Public Sub Ohne_cmdname_meldet_die_Shell_und_endet()
        Dim ordner As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(ordner)
        Dim programm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mv10shell.exe")
        ' The empty working folder means no cmdname.txt exists there.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & programm & """") With {.WorkingDirectory = ordner, .UseShellExecute = False})
        Dim gefunden As Boolean = False
        ' Polls for up to 100 × 200 ms, which is 20 seconds.
        For i As Integer = 1 To 100
            Thread.Sleep(200)
            If FindWindowA(0, "mv10shell") <> 0 Then gefunden = True : Exit For
        Next
        ' The process is killed because its message window stays open.
        p.Kill()
        Assert.True(gefunden)
    End Sub

    ' The message box of the shell in the other process carries the program's name as its title.
    Private Declare Function FindWindowA Lib "user32" (ByVal lpClassName As Integer, ByVal lpWindowName As String) As Integer

    ' Mono's Handle is the X11 client window; its parent carries the title.

    Private Function Elternfenster(ByVal fenster As IntPtr) As IntPtr
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim root, parent, children As IntPtr
        Dim n As Integer
        ' Only the parent is used; the other out values are required by XQueryTree.
        XQueryTree(display, fenster, root, parent, children, n)
        Return parent
    End Function
End Class
