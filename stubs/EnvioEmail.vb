' Stand-in for the maker's EnvioEmail library, which cannot be had here. It sends through
' System.Net.Mail into the pickup folder of the settings (one .eml file a message), keeps the
' sendings in HistoricoEnvios and reads such an .eml file back.
Imports System.Configuration
Imports System.Net.Mail
Imports Mono.Data.Sqlite

Namespace EnvioEmail
    Public Class EnviarCorreo
        Private bd As ConexionBD.ConexionBD

        ''' <summary>This stand-in always delivers into the pickup folder, so lanzarFuera changes nothing.</summary>
        Public Sub New(bd As ConexionBD.ConexionBD, ut As Utilidades.Utilidades1, Optional lanzarFuera As Boolean = False)
            Me.bd = bd
        End Sub

        Public Sub EnviarMensajeAsistencia(para As String, asunto As String, pregunta As String, respuesta As String, tipo As String, adjuntos As List(Of String))
            Enviar(para, asunto, pregunta & vbCrLf & vbCrLf & respuesta & vbCrLf & vbCrLf & tipo, adjuntos)
        End Sub

        Public Sub EnviarMensajeEnlace(para As String, asunto As String, pregunta As String, respuesta As String, tipo As String)
            Enviar(para, asunto, pregunta & vbCrLf & vbCrLf & respuesta & vbCrLf & vbCrLf & tipo, Nothing)
        End Sub

        Public Sub EnviarMensajeSimple(para As String, asunto As String, mensaje As String, firma As String)
            Enviar(para, asunto, mensaje & vbCrLf & vbCrLf & firma, Nothing)
        End Sub

        Private Sub Enviar(para As String, asunto As String, cuerpo As String, adjuntos As List(Of String))
            Dim carpeta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("CarpetaCorreo"))
            Directory.CreateDirectory(carpeta)
            Using mensaje As New MailMessage(ConfigurationManager.AppSettings("Remitente"), para, asunto, cuerpo)
                If adjuntos IsNot Nothing Then
                    For Each adjunto In adjuntos
                        mensaje.Attachments.Add(New Attachment(adjunto))
                    Next
                End If
                Using cliente As New SmtpClient()
                    cliente.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                    cliente.PickupDirectoryLocation = carpeta
                    cliente.Send(mensaje)
                End Using
            End Using
        End Sub

        Public Sub GuardarHistoricoEnvios(codDestinatario As Long, tipoDestinatario As String, direccion As String, descripcion As String, codEmpleado As Long, codPregunta As Long, codRespuesta As Long)
            Using cmd As New SqliteCommand("INSERT INTO HistoricoEnvios (COD_HISTENVIO, COD_DESTINATARIO, TIPO_DESTINATARIO, DIRECCION, FECHA, HORA, DESCRIPCION, COD_EMPLEADO, COD_PREGUNTA, COD_RESPUESTA)" &
                                           " SELECT IFNULL(MAX(COD_HISTENVIO), 0) + 1, @dest, @tipo, @dir, @fecha, @hora, @desc, @emp, @preg, @resp FROM HistoricoEnvios", bd.conexion)
                cmd.Parameters.AddWithValue("@dest", codDestinatario)
                cmd.Parameters.AddWithValue("@tipo", tipoDestinatario)
                cmd.Parameters.AddWithValue("@dir", direccion)
                cmd.Parameters.AddWithValue("@fecha", Date.Now.ToString("yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@hora", Date.Now.ToString("HH:mm"))
                cmd.Parameters.AddWithValue("@desc", descripcion)
                cmd.Parameters.AddWithValue("@emp", codEmpleado)
                cmd.Parameters.AddWithValue("@preg", codPregunta)
                cmd.Parameters.AddWithValue("@resp", codRespuesta)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Module EnvioEmail
        ''' <summary>Reads an .eml file as "subject-address-name-body".</summary>
        Public Function Email(ruta As String) As String
            Dim lineas As String() = File.ReadAllLines(ruta)
            Dim cabeceras As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim i As Integer = 0
            Do While i < lineas.Length AndAlso lineas(i) <> ""
                Dim dosPuntos As Integer = lineas(i).IndexOf(":"c)
                Dim nombre As String = lineas(i).Substring(0, Math.Max(dosPuntos, 0))
                Dim valor As String = lineas(i).Substring(dosPuntos + 1).Trim()
                i += 1
                Do While i < lineas.Length AndAlso lineas(i).StartsWith(" ") OrElse i < lineas.Length AndAlso lineas(i).StartsWith(vbTab)
                    valor &= " " & lineas(i).Trim()
                    i += 1
                Loop
                If nombre <> "" Then cabeceras(nombre) = valor
            Loop
            Dim cuerpo As String = String.Join(vbCrLf, lineas.Skip(i + 1)).TrimEnd()
            Dim codificacion As String = Nothing
            cabeceras.TryGetValue("Content-Transfer-Encoding", codificacion)
            Dim remitente As New MailAddress(Decodificar(cabeceras("From")))
            Return Decodificar(cabeceras("Subject")) & "-" & remitente.Address & "-" & remitente.DisplayName & "-" & DecodificarCuerpo(cuerpo, codificacion)
        End Function

        ''' <summary>Decodes the encoded words (=?charset?B|Q?text?=) of a header.</summary>
        Private Function Decodificar(cabecera As String) As String
            Return Text.RegularExpressions.Regex.Replace(cabecera, "=\?([^?]+)\?([BbQq])\?([^?]*)\?=\s*",
                Function(m)
                    Dim juego = Text.Encoding.GetEncoding(m.Groups(1).Value)
                    If m.Groups(2).Value.ToUpper() = "B" Then Return juego.GetString(Convert.FromBase64String(m.Groups(3).Value))
                    Return DecodificarQP(m.Groups(3).Value.Replace("_", " "), juego)
                End Function)
        End Function

        Private Function DecodificarCuerpo(cuerpo As String, codificacion As String) As String
            Select Case LCase(codificacion)
                Case "base64"
                    Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(cuerpo.Replace(vbCrLf, "")))
                Case "quoted-printable"
                    Return DecodificarQP(cuerpo.Replace("=" & vbCrLf, ""), Text.Encoding.UTF8)
            End Select
            Return cuerpo
        End Function

        Private Function DecodificarQP(texto As String, juego As Text.Encoding) As String
            Dim bytes As New List(Of Byte)
            Dim i As Integer = 0
            Do While i < texto.Length
                If texto(i) = "="c AndAlso i + 2 < texto.Length AndAlso Uri.IsHexDigit(texto(i + 1)) AndAlso Uri.IsHexDigit(texto(i + 2)) Then
                    bytes.Add(Convert.ToByte(texto.Substring(i + 1, 2), 16))
                    i += 3
                Else
                    bytes.AddRange(juego.GetBytes(texto(i)))
                    i += 1
                End If
            Loop
            Return juego.GetString(bytes.ToArray())
        End Function
    End Module
End Namespace
