''' <summary>
''' Shown when the trial is over. The main window stays disabled, and closing this window ends the
''' program.
''' </summary>
Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label1 carries the expiry text and Button1 the way out; both are created and placed by hand
    ''' in the constructor rather than by a designer file.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' The constructor sets the German texts first and swaps in the English ones only when language
    ''' is 1. TopMost and CenterScreen keep the dialog in front, because the main window behind it
    ''' is disabled.
    ''' </summary>
    Public Sub New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(360, 60)
        Me.Label1.Text = "Die Testversion ist abgelaufen. Das Programm wird beendet."
        Me.Button1.Location = New System.Drawing.Point(150, 80)
        Me.Button1.Size = New System.Drawing.Size(90, 25)
        Me.Button1.Text = "Beenden"
        If language = 1 Then
            Me.Label1.Text = "The trial version has expired. The program will be closed."
            Me.Button1.Text = "Quit"
        End If
        Me.ClientSize = New System.Drawing.Size(384, 120)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.Text = "DXFFEM"
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling Form3 on load leaves this dialog as the only window that still takes input;
        ' the trial test checks that Form3.Enabled turns False.
        Form3.Enabled = False
    End Sub

    ''' <summary>
    ''' The button only closes the form. Ending the program is left to FormClosed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole process however the window was closed, by the button or by the title
    ''' bar.
    ''' </summary>
    Private Sub Form4_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub
End Class
