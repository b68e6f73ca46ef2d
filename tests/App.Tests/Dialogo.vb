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

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        For Each Ventana As Form In Application.OpenForms
            If Ventana.Modal Then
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
