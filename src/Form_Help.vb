''' <summary>
''' Fills a single label with the program's about and help text when the form loads.
''' </summary>
Public Class Form_Help

    Private Sub Form_Help_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Rebuilt on each load from FormMain.Version and FormMain.Vdate, joined with no separator;
        ' each Chr(13) & Chr(10) pair starts a new label line.
        Label1.Text = "RA/DEC Adjustment program   " & FormMain.Version & FormMain.Vdate & _
            Chr(13) & Chr(10) & "Written by: Jane Sample" & _
            Chr(13) & Chr(10) & "Sample Ridge Observatory  http://observatory.example" & _
            Chr(13) & Chr(10) & _
            Chr(13) & Chr(10) & "Program can add or subtract an adjustemnt to send RA (:Sr) and send DEC (:Sd) " & _
            Chr(13) & Chr(10) & "commands to Meade LX200 and Astro-Physics GTO mounts. " & _
            Chr(13) & Chr(10) & "Virtual serial ports configured as null modems can be used as the input port to this program " & _
            Chr(13) & Chr(10) & "and the output port of the program sending slew commands."
    End Sub
End Class
