Imports System.Threading
Imports bemess

''' <summary>
''' Runs a test body on a thread of its own, as the program runs on its UI thread: each thread gets
''' fresh default forms (My.Forms), and every message box the body opens is read and closed.
''' </summary>
Module Helpers
    Public Meldungen As New List(Of String)
    ' The files that the next file dialogs choose, in order.
    Public Dateiwahl As New Queue(Of String)

    ' The runner runs in the tests' folder (test.sh), so this is the program folder, ending with a
    ' separator as the program expects.
    Public ReadOnly Programmordner As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub AufUi(ByVal body As Action)
        Dim fehler As Exception = Nothing
        Meldungen.Clear()
        Dim t As New Thread(Sub()
                                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler timer.Tick, AddressOf MeldungenSchliessen
                                timer.Start()
                                Try
                                    body()
                                Catch ex As Exception
                                    fehler = ex
                                End Try
                                timer.Stop()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    f.Hide()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If fehler IsNot Nothing Then Throw New Exception(fehler.ToString())
    End Sub

    Private Sub MeldungenSchliessen(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim feld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Meldungen.Add(CStr(feld.GetValue(f)))
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" AndAlso Dateiwahl.Count > 0 Then
                ' A file dialog: the next file goes into its name box, and its Open/Save button is clicked.
                Dim privat = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                Dim dialog As Object = f.GetType().GetField("owner", privat).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", privat).GetValue(dialog), ComboBox).Text = Dateiwahl.Dequeue()
                CType(GetType(FileDialog).GetField("openSaveButton", privat).GetValue(dialog), Button).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>The program's main window, started as the program starts it.</summary>
    Public Function Hauptfenster() As Form3
        Dim f As Form3 = Global.bemess.My.MyProject.Forms.Form3
        f.Show()
        Return f
    End Function

    ''' <summary>The colour dialog as the program shows it (its default instance).</summary>
    Public Function Farbwahl() As Form5
        Return Global.bemess.My.MyProject.Forms.Form5
    End Function

    Public Sub Schreiben(ByVal datei As String, ByVal ParamArray zeilen() As String)
        File.WriteAllLines(Path.Combine(Programmordner, datei), zeilen)
    End Sub

    ''' <summary>The DXF file's entities: type, layer, and the other group codes with their values.</summary>
    Public Function DxfEntities(ByVal datei As String) As List(Of Dictionary(Of String, String))
        Dim zeilen() As String = File.ReadAllLines(datei)
        Dim liste As New List(Of Dictionary(Of String, String))
        Dim i As Integer = Array.IndexOf(zeilen, "ENTITIES") + 1
        Dim aktuell As Dictionary(Of String, String) = Nothing
        While i < zeilen.Length - 1
            If zeilen(i).Trim() = "0" Then
                aktuell = New Dictionary(Of String, String) From {{"0", zeilen(i + 1).Trim()}}
                liste.Add(aktuell)
            ElseIf aktuell IsNot Nothing Then
                aktuell(zeilen(i).Trim()) = zeilen(i + 1).Trim()
            End If
            i += 2
        End While
        Return liste
    End Function

    Public Function Auf(ByVal entities As List(Of Dictionary(Of String, String)), ByVal typ As String, ByVal layer As String) As List(Of Dictionary(Of String, String))
        Return entities.Where(Function(e) e("0") = typ AndAlso e.ContainsKey("8") AndAlso e("8") = layer).ToList()
    End Function

    Public Function WartenAuf(ByVal datei As String) As Boolean
        For i As Integer = 1 To 150
            If File.Exists(datei) AndAlso New FileInfo(datei).Length > 0 Then
                Thread.Sleep(300)
                Return True
            End If
            Thread.Sleep(200)
        Next
        Return False
    End Function
End Module
