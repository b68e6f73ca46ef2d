<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Namespace Whois
''' <summary>
''' V1 a V5: Form1 y Form2 como los arma el programa (My.Forms), frente a los servidores de stubs/.
''' </summary>
Public Class PruebasForm1
    Implements IDisposable

    ''' <summary>
    ''' Path of the file where Form2 saves the chosen language. It is deleted before and after each
    ''' test, so every test opens Form1 with no saved language and expects language 2.
    ''' </summary>
    Private ReadOnly Archivo As String = Directorio(Application.StartupPath, "whois.bak")
    Private Principal As Form1

    Public Sub New()
        ' xUnit builds a new instance for each test, so this constructor and Dispose run around
        ' every test.
        File.Delete(Archivo)
        Principal = Abrir()
    End Sub

    Private Function Abrir() As Form1
        ' This is the default instance from My.Forms. After Dispose, the next access creates a new
        ' one, which AceptarGuardaElIdiomaParaElProximoInicio relies on to simulate a restart.
        Dim Forma As Form1 = My.Forms.Form1
        Forma.Show()
        ' The day-13 offer comes from Form1_Load, which runs inside Show, so it can only be closed
        ' afterwards.
        Dialogo.CerrarOfertaDelDia13()
        Return Forma
    End Function

    ''' <summary>Escribe Consulta y pulsa Button1; un mensaje que se muestre se cierra con No.</summary>
    Private Function Buscar(ByVal Consulta As String) As Dialogo
        Principal.TextBox1.Text = Consulta
        ' PerformClick runs synchronously. A message shown by the click blocks inside it while the
        ' Dialogo timer ticks in the modal loop, records the text and closes the message with No.
        ' If no modal window opens, Visto stays False.
        Return Dialogo.Durante(AddressOf Principal.Button1.PerformClick, Sub(f) f.DialogResult = DialogResult.No)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Principal.Dispose()
        File.Delete(Archivo)
    End Sub

    <Fact>
    Public Sub DominioRegistradoMuestraElRegistroYLaReferencia()
        ' The output holds both the registry record, which names the registrar's server, and the
        ' record fetched from that server.
        Dim Mensaje = Buscar("example.com")
        Assert.False(Mensaje.Visto)
        Assert.Contains("Whois Server: whois.registrar.example", Principal.TextBox2.Text)
        Assert.Contains("[whois.registrar.example", Principal.TextBox2.Text)
        Assert.Contains("Registrant Name: Example Holdings", Principal.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub DominioLibreOfreceElRegistro()
        Dim Mensaje = Buscar("libre-para-registrar.com")
        Assert.True(Mensaje.Visto)
        Assert.Equal(Principal.Idioma(4, 2), Mensaje.Texto)
    End Sub

    <Fact>
    Public Sub DireccionIPv4VaAArin()
        Dim Mensaje = Buscar("203.0.113.7")
        Assert.False(Mensaje.Visto)
        Assert.Contains("NetName:        TEST-NET-3", Principal.TextBox2.Text)
        ' Un "-1" en la respuesta no la hace pasar por un dominio libre.
        Mensaje = Buscar("192.0.2.1")
        Assert.False(Mensaje.Visto)
        Assert.Contains("NetName:        TEST-NET-1", Principal.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub ServidorCaidoMuestraElError()
        Dim Mensaje = Buscar("ejemplo.uk")
        Assert.False(Mensaje.Visto)
        Assert.Contains("Connection refused", Principal.TextBox2.Text)
    End Sub

    ''' <summary>Ni dominio ni dirección, o un dominio cuya terminación no está en la tabla.</summary>
    <Theory>
    <InlineData("no es un dominio")>
    <InlineData("ejemplo.dev")>
    Public Sub TextoInvalidoMuestraElMensaje1SinConsultar(ByVal Consulta As String)
        ' The marker shows that an invalid query leaves the previous output untouched.
        Principal.TextBox2.Text = "anterior"
        Dim Mensaje = Buscar(Consulta)
        Assert.Equal(Principal.Idioma(1, 2), Mensaje.Texto)
        Assert.Equal("anterior", Principal.TextBox2.Text)
        ' The whole input ends up selected.
        Assert.Equal(Consulta.Length, Principal.TextBox1.SelectionLength)
    End Sub

    ''' <summary>Abre Form2 con Button2, elige la opción y pulsa Aceptar o Cancelar.</summary>
    Private Function CambiarIdioma(ByVal Opcion As Func(Of Form2, RadioButton), ByVal Aceptar As Boolean) As Dialogo
        ' Button2 opens Form2 modally, so the action runs on that open Form2 while the click is
        ' still blocked.
        Return Dialogo.Durante(AddressOf Principal.Button2.PerformClick,
                               Sub(f)
                                   Dim Idiomas = DirectCast(f, Form2)
                                   Opcion(Idiomas).Checked = True
                                   If Aceptar Then Idiomas.Button1.PerformClick() Else Idiomas.Button2.PerformClick()
                               End Sub)
    End Function

    <Fact>
    Public Sub AceptarGuardaElIdiomaParaElProximoInicio()
        Dim Ventana = CambiarIdioma(Function(f) f.RadioButton3, True)
        ' Form2 has no msgbox_text field, so Texto is its title, message 6 in the language that
        ' was active when it opened.
        Assert.Equal(Principal.Idioma(6, 2), Ventana.Texto)
        ' Form2 writes IdmAct as plain text.
        Assert.Equal("3", File.ReadAllText(Archivo))

        Principal.Dispose()
        ' Resetting IdmAct means Portuguese can only come from whois.bak being read when the new
        ' Form1 loads.
        IdmAct = 0
        Principal = Abrir()
        Dim Mensaje = Buscar("no es un dominio")
        Assert.Equal("O domínio é inválido!", Mensaje.Texto)
    End Sub

    <Fact>
    Public Sub CancelarNoCambiaElIdioma()
        CambiarIdioma(Function(f) f.RadioButton1, False)
        ' Selecting Spanish and then cancelling leaves IdmAct unchanged and writes no file.
        Assert.Equal(2, IdmAct)
        Assert.False(File.Exists(Archivo))
    End Sub
End Class
End Namespace
