Namespace Whois
''' <summary>
''' V6 y V7: Servidor frente al servidor de actualizaciones y licencias de stubs/.
''' </summary>
Public Class PruebasServidor

    <Fact>
    Public Sub HayActualizacionDevuelveLaVersionNueva()
        Dim A As New Servidor
        ' The stub offers version 1.2: from 1.0 the new version comes back, and from 1.2 the
        ' answer is "no".
        Assert.Equal("1.2", A.hayActualizacion("whois", "1.0", "exe"))
        Assert.Equal("no", A.hayActualizacion("whois", "1.2", "exe"))
    End Sub

    <Fact>
    Public Sub ValidarLicenciaEsRechazada()
        Assert.Equal("no", New Servidor().ValidarLicencia("whois", "1.0", "exe", "Nombre", "Empresa", "CODIGO"))
    End Sub

    <Fact>
    Public Sub SubirArchivoEsAceptado()
        ' The upload only needs an existing file, so a small one is written to the temp folder.
        Dim Archivo As String = Path.Combine(Path.GetTempPath(), "subida.txt")
        File.WriteAllText(Archivo, "datos")
        Assert.Equal("si", New Servidor().subirArchivo(Archivo, "sub=whois"))
    End Sub
End Class
End Namespace
