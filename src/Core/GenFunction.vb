Imports System.Configuration
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    Public Class GenFunction

        Public Function GetConfiguration(ByVal key As String) As String
            ' A missing key returns "" rather than Nothing, so callers can compare or concatenate
            ' the result without a null check.
            Return If(ConfigurationManager.AppSettings(key), "")
        End Function

        ' The text is Base64 of TripleDES (ECB, PKCS7) under the MD5 hash of the key.
        Public Function GetDecriptData(ByVal text As String, ByVal key As String) As String
            Using md5 As New MD5CryptoServiceProvider, des As New TripleDESCryptoServiceProvider
                ' The 16-byte MD5 hash makes a two-key TripleDES key, where the third subkey
                ' repeats the first. Invalid Base64 throws FormatException, and a wrong key can
                ' throw CryptographicException on the padding check.
                des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(key))
                des.Mode = CipherMode.ECB
                des.Padding = PaddingMode.PKCS7
                Dim data As Byte() = Convert.FromBase64String(text)
                Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function

        ' The flag is passed both ways for the same kind of script; every script runs.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal flag As Boolean)
            ' The script text is also the registration key. A second registration of the same text
            ' on the same page type is ignored, so that script runs once.
            ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
        End Sub

        Public Sub AddToLogFile(ByVal message As String)
            Dim folder As String = IO.Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
            IO.Directory.CreateDirectory(folder)
            ' CreateDirectory does nothing if App_Data exists. AppendAllText creates ErrorLog.txt
            ' if needed and adds one timestamped line per call.
            IO.File.AppendAllText(IO.Path.Combine(folder, "ErrorLog.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & Environment.NewLine)
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            ' Invariant culture keeps "/" and ":" in the format literal, whatever the server's
            ' culture.
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
