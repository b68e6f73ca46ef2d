Namespace Whois
''' <summary>
''' Estado compartido por los formularios: el idioma actual y la ruta de los archivos del programa.
''' </summary>
Public Module Globales
    ''' <summary>
    ''' Idioma actual, en la numeración de Form1.Idioma: 1 Español, 2 Ingles, 3 Portugues.
    ''' </summary>
    Public IdmAct As Integer

    ''' <summary>
    ''' Devuelve la ruta completa del archivo Archivo dentro de la carpeta Carpeta.
    ''' </summary>
    Public Function Directorio(ByVal Carpeta As String, ByVal Archivo As String) As String
        Return Path.Combine(Carpeta, Archivo)
    End Function
End Module
End Namespace
