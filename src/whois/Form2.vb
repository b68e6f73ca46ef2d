Namespace Whois
''' <summary>
''' Ventana para cambiar el idioma. Los textos salen de Form1.Idioma (mensajes 6 a 12) en el idioma
''' actual; Aceptar guarda el idioma elegido en whois.bak, donde Form1.CargarIdioma lo lee al iniciar.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Form1.Idioma(6, IdmAct)
        Button1.Text = Form1.Idioma(7, IdmAct)
        Label1.Text = Form1.Idioma(8, IdmAct)
        RadioButton1.Text = Form1.Idioma(9, IdmAct)
        RadioButton2.Text = Form1.Idioma(10, IdmAct)
        RadioButton3.Text = Form1.Idioma(11, IdmAct)
        Button2.Text = Form1.Idioma(12, IdmAct)
        RadioButton1.Checked = (IdmAct = 1)
        RadioButton2.Checked = (IdmAct = 2)
        RadioButton3.Checked = (IdmAct = 3)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton1.Checked Then
            IdmAct = 1
        ElseIf RadioButton3.Checked Then
            IdmAct = 3
        Else
            IdmAct = 2
        End If
        Dim ArchivoS As New StreamWriter(Directorio(Application.StartupPath, "whois.bak"))
        ArchivoS.Write(IdmAct)
        ArchivoS.Close()
        Me.Close()
    End Sub
End Class
End Namespace
