Imports System.Runtime.InteropServices
Imports CommonControls

''' <summary>
''' Checks registration keys with a native library and confirms them with a web service, storing the
''' outcome in Settings. checkRegKey trims and length-checks the key, calls fnInitialize, and on
''' success may start VerifyCode, which runs DoVerifyCode on a background thread guarded by
''' isVerifying. Each verify method posts the code and compares the server's answer with MD5Hash of
''' the code: a match sets RegVerified, and a rejection clears the stored key and both flags.
''' DoVerifyCodeInstant and DoVerifyCodeInstantOld run synchronously, read an XML reply and report
''' errors through errMsg. NavigateURL opens the purchase, website and support pages.
''' </summary>
Public Class RegisterManager

    ''' <summary>
    ''' The Cdecl convention must match the native exports; the String arguments use the default
    ''' ANSI marshalling of DllImport.
    ''' </summary>
    <DllImport("MFHelper.dll", EntryPoint:="fnInitialize", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function fnInitialize(ByVal key As String, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
    End Function

    <DllImport("MFHelper.dll", EntryPoint:="fnIsValidKey", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function fnIsValidKey(ByVal key As String, ByVal a As Byte, ByVal b As Byte, ByVal c As Byte, ByVal max As Byte, ByVal max2 As Byte) As Integer
    End Function

    ''' <summary>
    ''' Set before the thread starts and cleared at the end of DoVerifyCode, even after an
    ''' exception, so a second VerifyCode call made while a check runs returns at once; it is a
    ''' plain shared flag without locking.
    ''' </summary>
    Private Shared isVerifying As Boolean = False

    ''' <summary>
    ''' Holds the server message from the last rejection seen by the XML methods; nothing here
    ''' clears it on success.
    ''' </summary>
    Public Shared serverMessage As String = String.Empty

    ''' <summary>
    ''' A key that is not 20 characters after trimming returns False without calling native code. A
    ''' 0 from fnInitialize means accepted; with verify True this also starts background
    ''' verification, and the return value does not wait for its outcome.
    ''' </summary>
    Public Shared Function checkRegKey(ByVal regkey As String, Optional ByVal verify As Boolean = True) As Boolean
        If regkey Is Nothing Then
            Return False
        End If
        regkey = regkey.Trim()
        If regkey.Length <> 20 Then
            Return False
        End If
        Dim result As Integer = fnInitialize(regkey, 10, -11, 5)
        If result = 0 Then
            If verify Then VerifyCode(regkey)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Process.Start opens the URL with the shell's default handler; if that throws, Internet
    ''' Explorer under Program Files is tried, and a second failure is ignored.
    ''' </summary>
    Public Shared Sub NavigateURL(ByVal url As String)
        Try
            Process.Start(url)
        Catch ex As Exception
            ' No default browser is specified in windows
            Dim defBrowser As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Internet Explorer\iexplore.exe"
            Try
                Process.Start(defBrowser, url)
            Catch
            End Try
        End Try
    End Sub

    Public Shared Sub VerifyCode(ByVal code As String)
        If (Settings.settings.RegVerified Or isVerifying) Then
            Return
        End If
        isVerifying = True
        Dim newThread As System.Threading.Thread = New System.Threading.Thread(AddressOf DoVerifyCode)
        newThread.Start(code)
    End Sub

    ''' <summary>
    ''' The reply is plain text: "False" clears the key, Registered and RegVerified; a reply equal
    ''' to MD5Hash(code) sets RegVerified; any other reply or an exception leaves the settings
    ''' unchanged.
    ''' </summary>
    Private Shared Sub DoVerifyCode(ByVal code As String)
        Try
            Dim url As String = "http://www.vendor.example/verify2.php"
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim data As String = "code=" & code
            request.ContentLength = data.Length
            Dim dataStream As System.IO.Stream = request.GetRequestStream()
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(data)
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Flush()
            dataStream.Close()
            ' The expected reply is the hash of the same code that was posted, so the server must
            ' hash the code exactly as MD5Hash does.
            Dim sourceCode As String = MD5Hash(code)
            Dim response As System.Net.HttpWebResponse = request.GetResponse()
            If request.HaveResponse Then
                Dim stream As System.IO.Stream = response.GetResponseStream()
                Dim sr As New System.IO.StreamReader(stream, System.Text.Encoding.UTF8)
                Dim responseString As String = sr.ReadToEnd()
                If responseString IsNot Nothing Then
                    If responseString = "False" Then
                        ' Invalid KEY
                        Settings.settings.RegisterKey = ""
                        Settings.settings.Registered = False
                        Settings.settings.RegVerified = False
                    ElseIf responseString = sourceCode Then
                        Settings.settings.RegVerified = True
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
        isVerifying = False
    End Sub

    ''' <summary>
    ''' Sends code, app, ver and dev as form fields through WebClient, which encodes them. Returns
    ''' True only when the parsed reply's code equals MD5Hash(code). errState records progress: 0
    ''' before the upload returns, 1 after the reply arrives, 2 after parsing, and it is appended to
    ''' errMsg to show where a failure happened.
    ''' </summary>
    Public Shared Function DoVerifyCodeInstant(ByVal code As String, ByRef errMsg As String) As Boolean
        Dim ret As Boolean = False
        Dim errState As Integer = 0
        Try

            Dim url As String = "http://www.vendor.example/verify2.php"
            ' Minor and Build are joined without a separator, so version 3.2 build 7 is sent as
            ' "3.27".
            Dim strVer As String = String.Format("{0}.{1}{2}", My.Application.Info.Version.Major, _
                                                 My.Application.Info.Version.Minor, _
                                                 My.Application.Info.Version.Build)
            Dim sourceCode As String = MD5Hash(code)

            Using client = New Net.WebClient
                client.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)")
                Dim values = New Collections.Specialized.NameValueCollection

                values.Add("code", code)
                values.Add("app", "p2p")
                values.Add("ver", strVer)
                values.Add("dev", HardwareInfo.Value())
                Dim response As Byte() = client.UploadValues(url, "POST", values)
                errState = 1

                Dim responseString As String = System.Text.Encoding.UTF8.GetString(response)
                If responseString IsNot Nothing Then
                    Dim xResult As New XMLMessage()
                    xResult.Parse(responseString)
                    errState = 2
                    If Not xResult.result Then
                        ' Invalid KEY
                        Settings.settings.RegisterKey = ""
                        Settings.settings.Registered = False
                        Settings.settings.RegVerified = False
                        serverMessage = xResult.message
                    ElseIf xResult.code = sourceCode Then
                        Settings.settings.RegVerified = True
                        ret = True
                    End If
                End If
            End Using

        Catch ex As Exception
            Console.WriteLine(ex.Message)
            ' Let's determine what is wrong;
            errMsg = ex.Message
            Try
                ' The assignment throws when ex is not a WebException, and the inner Catch then
                ' keeps the plain message; a timeout gives something like "The operation has timed
                ' out[Timeout] - 0".
                Dim webErr As Net.WebException = ex
                errMsg = String.Format("{0}[{1}]", webErr.Message, webErr.Status)
            Catch
                errMsg = ex.Message
            End Try
            errMsg &= " - " & errState.ToString()
            Return False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Handles the XML reply the same way as DoVerifyCodeInstant but builds the form body by hand
    ''' without encoding, sends only major.minor as the version and reports just the exception
    ''' message.
    ''' </summary>
    Public Shared Function DoVerifyCodeInstantOld(ByVal code As String, ByRef errMsg As String) As Boolean
        Dim ret As Boolean = False
        Try
            Dim url As String = "http://www.vendor.example/verify2.php"
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim strVer As String = String.Format("{0}.{1}", My.Application.Info.Version.Major, _
                                                 My.Application.Info.Version.Minor)
            Dim data As String = String.Format("code={0}&app=p2p&ver={1}&dev={2}", code, strVer, HardwareInfo.Value())
            request.ContentLength = data.Length
            Dim dataStream As System.IO.Stream = request.GetRequestStream()
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(data)
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Flush()
            dataStream.Close()
            Dim sourceCode As String = MD5Hash(code)
            Dim response As System.Net.HttpWebResponse = request.GetResponse()
            If request.HaveResponse Then
                Dim stream As System.IO.Stream = response.GetResponseStream()
                Dim sr As New System.IO.StreamReader(stream, System.Text.Encoding.UTF8)
                Dim responseString As String = sr.ReadToEnd()
                If responseString IsNot Nothing Then
                    Dim xResult As New XMLMessage()
                    xResult.Parse(responseString)
                    If Not xResult.result Then
                        ' Invalid KEY
                        Settings.settings.RegisterKey = ""
                        Settings.settings.Registered = False
                        Settings.settings.RegVerified = False
                        serverMessage = xResult.message
                    ElseIf xResult.code = sourceCode Then
                        Settings.settings.RegVerified = True
                        ret = True
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            errMsg = ex.Message
            Return False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Returns the MD5 of the ASCII bytes as 32 lowercase hex characters, the form compared with
    ''' server replies above; ASCII encoding turns any non-ASCII character into "?" before hashing.
    ''' </summary>
    Public Shared Function MD5Hash(ByVal SourceText As String) As String

        ' Use input string to calculate MD5 hash
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim inputBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(SourceText)
        Dim hash As Byte() = md5.ComputeHash(inputBytes)

        ' Convert the byte array to hexadecimal string
        Dim sb As New System.Text.StringBuilder()
        Dim b As Byte
        For Each b In hash
            sb.Append(b.ToString("x2"))
        Next
        Return sb.ToString()

    End Function

    ''' <summary>
    ''' The purchase and website targets come from application resources.
    ''' </summary>
    Public Shared Sub Buy()
        NavigateURL(My.Resources.purchase)
    End Sub

    Public Shared Sub Website()
        NavigateURL(My.Resources.url)
    End Sub

    Public Shared Sub Support()
        NavigateURL("http://www.vendor.example/support.php")
    End Sub

End Class
