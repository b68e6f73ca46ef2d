Imports System.Xml
Imports System.Net

Namespace Whois
Public Class Servidor
    Dim ultimaRespuesta As String
    ''' <summary>
    ''' A single WebClient is shared by every request, so the Content-Type header added in the
    ''' constructor is sent with each later download and upload.
    ''' </summary>
    Dim myWebClient As New WebClient()
    Dim UrlServidor As String = "http://www.updates.example/servidor/?"
    ''' <summary>
    ''' Set once by the constructor and never refreshed. Each public request method checks it first
    ''' and returns its failure value without touching the network when it is False.
    ''' </summary>
    Dim Activo As Boolean = False

    ''' <summary>
    ''' The parse state in these three fields is reused by every request method, so each call
    ''' replaces the document and nodes left by the previous call.
    ''' </summary>
    Dim m_xmld As XmlDocument
    Dim m_nodelist As XmlNodeList
    Dim m_node As XmlNode


    Public Sub New()
        myWebClient.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        ' The connectivity check runs inside the constructor, so creating the object blocks until
        ' the server answers or the download fails.
        Activo = hayConexion()
    End Sub


    ''' <summary>
    ''' Sends the "con" query and returns True only when the last respuesta node has tipo "ok" and
    ''' text "1". Any download, parse or attribute error yields False.
    ''' </summary>
    Private Function hayConexion() As Boolean
        Try
            Dim Respuesta, Estatus, Mensaje As String
            Estatus = "no"
            Mensaje = "0"


            ' Lets the UI thread process pending messages before the blocking download starts.
            Application.DoEvents()

            Try
                Respuesta = myWebClient.DownloadString(UrlServidor & "con")
            Catch ex As Exception
                Return False
            End Try

            'Extrayendo los datos
            m_xmld = New XmlDocument()
            Try
                m_xmld.LoadXml(Respuesta)
                m_nodelist = m_xmld.SelectNodes("/respuestas/respuesta")

                ' Only the last respuesta node's values survive the loop. With two nodes, tipo
                ' "ok"/"1" then tipo "err"/"1", Estatus ends as "err" and the result is False.
                ' With no nodes, Estatus stays "no".
                For Each m_node In m_nodelist
                    ' A node without a tipo attribute makes GetNamedItem return Nothing, so
                    ' reading Value throws and the catch returns False.
                    Estatus = m_node.Attributes.GetNamedItem("tipo").Value
                    Mensaje = m_node.ChildNodes.Item(0).InnerText
                Next

                If Estatus = "ok" And Mensaje = "1" Then
                    Return True
                End If
            Catch ex As Exception
                Return False
            End Try
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the server's message text when the last node's tipo is "ok", and "no" in every other
    ''' case.
    ''' </summary>
    Public Function hayActualizacion(ByVal Software As String, ByVal Version As String, ByVal Extension As String) As String
        If Activo = False Then
            Return "no"
        End If

        Dim Estatus, Mensaje As String
        Estatus = "no"
        Mensaje = "0"

        Application.DoEvents()
        Dim Respuesta As String

        Try
            Respuesta = myWebClient.DownloadString(UrlServidor & "act=" & Software & "&ver=" & Version & "&ext=" & Extension)
        Catch ex As Exception
            Return "no"
        End Try

        'Extrayendo los datos
        m_xmld = New XmlDocument()
        Try
            m_xmld.LoadXml(Respuesta)
            m_nodelist = m_xmld.SelectNodes("/respuestas/respuesta")

            For Each m_node In m_nodelist
                Estatus = m_node.Attributes.GetNamedItem("tipo").Value
                Mensaje = m_node.ChildNodes.Item(0).InnerText
            Next
            If Estatus = "ok" Then
                Return Mensaje
            End If
        Catch ex As Exception
            Return "no"
        End Try
        Return "no"
    End Function


    Public Function ValidarLicencia(ByVal Software As String, ByVal Version As String, ByVal Extension As String, ByVal Nombre As String, ByVal Empresa As String, ByVal Codigo As String) As String
        If Activo = False Then
            Return "no"
        End If

        ' Each field is Base64-encoded before joining, so the "|" separator cannot occur inside a
        ' field. The joined string is then encoded again. For example, Version "1.0" becomes
        ' "MS4w" before joining.
        Dim DatosEncriptados As String = base64_encode(base64_encode(Version) & "|" & base64_encode(Extension) & "|" & base64_encode(Nombre) & "|" & base64_encode(Empresa) & "|" & base64_encode(Codigo))

        Dim Estatus, Mensaje As String
        Estatus = "no"
        Mensaje = "0"

        Application.DoEvents()
        Dim Respuesta As String
        Try
            Respuesta = myWebClient.DownloadString(UrlServidor & "sof=" & Software & "&dat=" & DatosEncriptados)
        Catch ex As Exception
            Return "no"
        End Try

        'Extrayendo los datos
        m_xmld = New XmlDocument()
        Try
            m_xmld.LoadXml(Respuesta)
            m_nodelist = m_xmld.SelectNodes("/respuestas/respuesta")

            For Each m_node In m_nodelist
                Estatus = m_node.Attributes.GetNamedItem("tipo").Value
                Mensaje = m_node.ChildNodes.Item(0).InnerText
            Next

            If Estatus = "ok" Then
                ' Success requires the message to equal the lowercase hex MD5 of the same Codigo
                ' sent in the request; any other text gives "ncoincide".
                If Mensaje = MD5(Codigo) Then
                    Return "ok"
                Else
                    Return "ncoincide"
                End If
            ElseIf Estatus = "val" Then
                ' For "val" and "ven" the decoded message is returned. A message that is not valid
                ' Base64 throws FormatException, which the catch turns into "no".
                Return base64_decode(Mensaje)
            ElseIf Estatus = "ven" Then
                Return base64_decode(Mensaje)
            End If
        Catch ex As Exception
            Return "no"
        End Try
        Return "no"
    End Function


    ''' <summary>
    ''' Has three outcomes: "si" when the last node is tipo "ok" with text "ok", "no" when the
    ''' response cannot be parsed, and "0" when inactive, when the upload fails, or for any other
    ''' status.
    ''' </summary>
    Public Function subirArchivo(ByVal Archivo As String, ByVal Datos As String) As String
        If Activo = False Then
            Return "0"
        End If

        Dim Estatus, Mensaje As String
        Estatus = "no"
        Mensaje = "0"

        Try
            Application.DoEvents()
            Dim Respuesta As String

            ' Datos is appended verbatim as the query string, and the response bytes are decoded
            ' as ASCII before parsing.
            Respuesta = System.Text.Encoding.ASCII.GetString(myWebClient.UploadFile(UrlServidor & Datos, Archivo))
            Application.DoEvents()

            'Extrayendo los datos
            m_xmld = New XmlDocument()
            Try
                m_xmld.LoadXml(Respuesta)
                m_nodelist = m_xmld.SelectNodes("/respuestas/respuesta")

                For Each m_node In m_nodelist
                    Estatus = m_node.Attributes.GetNamedItem("tipo").Value
                    Mensaje = m_node.ChildNodes.Item(0).InnerText
                Next

                If Estatus = "ok" And Mensaje = "ok" Then
                    Return "si"
                End If
            Catch ex As Exception
                Return "no"
            End Try
        Catch ex As Exception
            Return "0"
        End Try
        Return "0"
    End Function

    Public Function descargarArchivo(ByVal Archivos As String, ByVal Datos As String) As String
        Return ""
    End Function


    ''' <summary>
    ''' Converts the text to UTF-8 bytes before encoding, so base64_decode's UTF-8 decoding restores
    ''' the original string.
    ''' </summary>
    Public Function base64_encode(ByVal Cadena As String) As String
        Dim tmpStr() As Byte = System.Text.Encoding.UTF8.GetBytes(Cadena)
        Dim base64Value As String = Convert.ToBase64String(tmpStr)
        Return base64Value
    End Function

    Public Function base64_decode(ByVal Cadena As String) As String
        Dim tmpStr() As Byte = Convert.FromBase64String(Cadena)
        Dim Cadena2 As String = System.Text.Encoding.UTF8.GetString(tmpStr)
        Return Cadena2
    End Function


    Public Function MD5(ByVal strToHash As String) As String
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        ' The input is encoded as ASCII, so any non-ASCII character becomes "?" before hashing.
        ' The output is always 32 lowercase hex characters.
        Dim bytesToHash() As Byte = System.Text.Encoding.ASCII.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""
        For Each b As Byte In bytesToHash
            strResult += b.ToString("x2")
        Next
        Return strResult.Replace("=", "")
    End Function

End Class
End Namespace
