''' <summary>
''' Settings read from cmdname.txt at load, shared across forms.
''' </summary>
Module Module1
    Public language As Integer = 0
    Public cmd_name, inpsolver_textbox1, inpsolver_textbox2, structure_text As String
    Public beep_ton As Integer = 0
End Module
