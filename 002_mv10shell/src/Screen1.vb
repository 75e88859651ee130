''' <summary>
''' Shows the FEM project, the structure text and the running run time beside the embedded solver
''' window. German texts by default; AboutBox1 sets the English ones.
''' </summary>
Public Class Screen1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ' Run time in seconds.
    Dim laufzeit As Integer

    Public Sub New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.Label1.SetBounds(12, 12, 400, 20)
        Me.Label3.SetBounds(12, 36, 400, 20)
        Me.Label2.SetBounds(12, 60, 80, 20)
        Me.Label2.Text = "Laufzeit:"
        Me.Label7.SetBounds(96, 60, 120, 20)
        Me.Label7.Visible = False
        Me.Button1.SetBounds(12, 90, 250, 25)
        Me.Button1.Text = "Postprocessing MEANS V10 starten"
        Me.Button2.SetBounds(272, 90, 100, 25)
        Me.Button2.Text = "Abbrechen"
        Me.Timer1.Interval = 1000
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Label1, Label2, Label3, Label7, Button1, Button2})
        Me.ClientSize = New System.Drawing.Size(424, 127)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "MEANS V10"
    End Sub

    ''' <summary>
    ''' Sets the run time back to zero.
    ''' </summary>
    Public Sub Reset()
        laufzeit = 0
        Label7.Text = TimeSpan.FromSeconds(laufzeit).ToString()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        laufzeit = laufzeit + 1
        Label7.Text = TimeSpan.FromSeconds(laufzeit).ToString()
    End Sub

    ' Closes the shell normally: the solver window is released and the FEM system goes on.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AboutBox1.Close()
    End Sub

    ' Ends the shell at once, the embedded solver window with it.
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub
End Class
