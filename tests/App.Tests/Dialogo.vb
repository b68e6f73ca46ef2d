''' <summary>
''' Ayuda de las pruebas: mientras corre Disparo, espera la ventana modal (un MsgBox o un diálogo) que
''' se abra en el hilo de la prueba, guarda su texto y le aplica Accion, que debe cerrarla.
''' </summary>
Friend Class Dialogo
    Private WithEvents Reloj As New Timer With {.Interval = 50}
    Private ReadOnly Accion As Action(Of Form)
    Public Visto As Boolean
    Public Texto As String

    Private Sub New(ByVal Accion As Action(Of Form))
        Me.Accion = Accion
    End Sub

    Public Shared Function Durante(ByVal Disparo As Action, ByVal Accion As Action(Of Form)) As Dialogo
        Dim Espera As New Dialogo(Accion)
        Espera.Reloj.Start()
        Try
            Disparo()
        Finally
            Espera.Reloj.Stop()
        End Try
        Return Espera
    End Function

    ''' <summary>
    ''' El día 13, Form1_Load ofrece la actualización desde otro hilo (V6): espera esa oferta y la
    ''' cierra con No, para que no la tome otra espera ni quede abierta al terminar.
    ''' </summary>
    Public Shared Sub CerrarOfertaDelDia13()
        If Now.Day <> 13 Then Return
        For Intento As Integer = 1 To 100
            For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If Ventana.InvokeRequired Then
                    Ventana.Invoke(Sub() Ventana.DialogResult = DialogResult.No)
                    Return
                End If
            Next
            Threading.Thread.Sleep(50)
        Next
    End Sub

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        For Each Ventana As Form In Application.OpenForms
            If Ventana.Modal And Not Ventana.InvokeRequired Then
                Reloj.Stop()
                Visto = True
                ' El MsgBox de Mono guarda su mensaje en el campo msgbox_text.
                Dim Campo = Ventana.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texto = If(Campo Is Nothing, Ventana.Text, CStr(Campo.GetValue(Ventana)))
                Accion(Ventana)
                Exit For
            End If
        Next
    End Sub
End Class
