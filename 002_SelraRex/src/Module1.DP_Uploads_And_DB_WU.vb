' Sends this machine's inventory, update and task records, and an uploaded file, to the deployment
' web server, and writes Windows Update records into SQL Server. The DP_ posting functions share
' one pattern: return False when DP_URL is empty, attach The_Client_Certificate and the process's
' Windows credentials, POST, and report True only when a response is read without an exception.
' DP_Client_Cert_IsValid is what fills The_Client_Certificate, so it runs before the posts have a
' certificate to send. The DB_ functions share SQL_Connection, SQL_Transaction and SQL_Datareader,
' and DB_DO_WU fills the WU_ID that the Systems_WU and history rows are keyed on.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Reflection
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Globalization
Imports System.Management.ManagementBaseObject


Partial Public Module Module1


    'SQL Connection


    Public Function DP_File_Put(ByVal Path As String,
                                ByVal Destination As String) As Boolean
        ' The result stays False when DP_URL is empty or anything in the Try throws. It becomes
        ' True only after the server's reply has been read to the end.
        DP_File_Put = False

        If DP_URL <> "" Then

            Dim URL As String = DP_URL & "/File_Put.aspx"

            Log("Sending file " & Path & Chr(34) & " To " & URL)

            Dim MachineName As String = Environment.MachineName
            Dim UserName As String = Environment.UserName
            Dim DomainName As String = Environment.UserDomainName
            ' A new GUID folder under the temp path keeps the metadata and zip of each call apart
            ' from other calls. The Finally block removes it whatever the outcome.
            Dim FilePath As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())

            Try

                Directory.CreateDirectory(FilePath)

                Dim FileMetaData_Structure As New FileMetaData_Structure_Type With {
                                        .SystemName = Environment.MachineName,
                                        .UserName = Environment.UserName,
                                        .DomainName = Environment.UserDomainName,
                                        .Destination = Destination
                                    }

                Dim SW_XML As String

                ' The metadata record (machine, user, domain and requested destination) becomes
                ' the XML text that is written to Meta.Xml and zipped next to the file.
                SW_XML = XML.structToXML(FileMetaData_Structure)



                With FileMetaData_Structure

                    Dim My_XML As String = SW_XML
                    Dim Meta_Path As String = FilePath & "\Meta.Xml"


                    ' Append mode is harmless here because the folder was just created, so
                    ' Meta.Xml always starts empty.
                    My.Computer.FileSystem.WriteAllText(Meta_Path, My_XML, True)

                    Using The_zip = New Ionic.Zip.ZipFile

                        ' Both entries go to the root of the archive, so the server finds Meta.Xml
                        ' and the uploaded file side by side under their own file names.
                        The_zip.AddFile(Meta_Path, "\")
                        The_zip.AddFile(Path, "\")

                        The_zip.Save(FilePath & "\Payload.Zip")

                    End Using

                End With


                ' The boundary is a fixed dash prefix plus the current tick count in hex. For
                ' example, 255 ticks would give the prefix followed by "ff". It only has to differ
                ' from anything inside the body.
                Dim Boundary = "----------------------------" + DateTime.Now.Ticks.ToString("x")
                ' Every part opens with CRLF, "--", the boundary and CRLF. The closing marker adds
                ' "--" after the boundary, as multipart/form-data requires.
                Dim beginBoundary = Encoding.UTF8.GetBytes(vbCrLf & "--" + Boundary + vbCrLf)
                Dim endBoundary = Encoding.UTF8.GetBytes(vbCrLf & "--" + Boundary + "--" + vbCrLf)
                Dim getBoundary = Encoding.ASCII.GetBytes("--" + Boundary + vbCrLf)


                Dim HTTP_WebRequest As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)

                ' Machine, user and domain travel as custom headers as well as inside the body and
                ' the zipped Meta.Xml.
                HTTP_WebRequest.Headers.Add("SystemName", MachineName)
                HTTP_WebRequest.Headers.Add("UserName", UserName)
                HTTP_WebRequest.Headers.Add("DomainName", DomainName)

                HTTP_WebRequest.ContentType = "multipart/form-data; boundary=" & Boundary
                HTTP_WebRequest.Method = "POST"
                HTTP_WebRequest.KeepAlive = True

                ' The certificate picked by DP_Client_Cert_IsValid identifies the machine to the
                ' server. DefaultCredentials adds the Windows identity the process runs under.
                HTTP_WebRequest.ClientCertificates.Add(The_Client_Certificate)
                HTTP_WebRequest.Credentials = System.Net.CredentialCache.DefaultCredentials

                Using Request_Stream As Stream = HTTP_WebRequest.GetRequestStream()


                    ' The identity string goes straight after the first boundary, ahead of the
                    ' file part, and is not URL-encoded.
                    Dim formItem As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}", DomainName, MachineName, UserName)
                    Dim formItemBytes = Encoding.UTF8.GetBytes(formItem)
                    Request_Stream.Write(beginBoundary, 0, beginBoundary.Length)
                    Request_Stream.Write(formItemBytes, 0, formItemBytes.Length)

                    ' If the zip was not produced, the body carries only the identity part and the
                    ' closing boundary.
                    If File.Exists(FilePath & "\Payload.Zip") Then
                        Dim Bytes_Read As Integer = 0
                        ' The zip is copied in 2048-byte chunks until Read returns 0. A 5000-byte
                        ' zip, for example, is sent as 2048, 2048 and 904 bytes.
                        Dim buffer As Byte() = New Byte(2047) {}

                        ' The part header names the form field The_Payload and declares the file
                        ' as Payload.Zip with type application/zip. A blank line separates it from
                        ' the raw bytes.
                        Dim headerTemplate As String = "Content-Disposition: form-data; name=""{0}""; filename=""{1}""" + vbCrLf & "Content-Type: application/zip" + vbCrLf + vbCrLf

                        Dim header = String.Format(headerTemplate, "The_Payload", "Payload.Zip")

                        Dim headerByte = Encoding.UTF8.GetBytes(header)

                        Request_Stream.Write(beginBoundary, 0, beginBoundary.Length)
                        Request_Stream.Write(headerByte, 0, headerByte.Length)

                        Using Payload_File As New FileStream(FilePath & "\Payload.Zip", FileMode.Open, FileAccess.Read)
                            Bytes_Read = Payload_File.Read(buffer, 0, buffer.Length)

                            While Bytes_Read <> 0
                                Request_Stream.Write(buffer, 0, Bytes_Read)
                                Bytes_Read = Payload_File.Read(buffer, 0, buffer.Length)
                            End While
                            Payload_File.Close()
                        End Using
                    End If

                    ' Without the closing boundary the server could not tell where the last part
                    ' ends.
                    Request_Stream.Write(endBoundary, 0, endBoundary.Length)
                    Request_Stream.Close()
                End Using

                Dim Data As String

                ' HttpWebRequest throws a WebException for error status codes, so a rejected
                ' upload lands in the Catch and returns False.
                Dim The_Response_Stream = HTTP_WebRequest.GetResponse().GetResponseStream()

                Dim The_Reader As New StreamReader(The_Response_Stream)
                Data = The_Reader.ReadToEnd()
                The_Reader.Close()

                ' The reply text is read but not inspected. Success means only that the server
                ' answered without an error status or exception.
                DP_File_Put = True

            Catch ex As Exception
                Log("DP_File_Put Fail: " & " " & ex.Message)
                DP_File_Put = False
            Finally
                Try
                    ' The temp folder is deleted recursively. Any error from the delete is
                    ' swallowed so that cleanup cannot change the result already set.
                    Directory.Delete(FilePath, True)
                Catch ex As Exception
                End Try

            End Try

        End If


    End Function
    ''' <summary>
    ''' Posts the user records as one URL-encoded XML field together with the machine identity. It
    ''' returns True only when the server's reply is read, and logs that reply.
    ''' </summary>
    Public Function DP_SystemAffinity(ByVal UR As User_Rec_Type()) As Boolean
        DP_SystemAffinity = False

        If DP_URL <> "" Then

            Dim URL As String = DP_URL & "/INV_SystemAffinity.aspx"
            Log("Sending System Affinity data to " & URL)

            Try

                Dim MachineName As String = Environment.MachineName
                Dim UserName As String = Environment.UserName
                Dim DomainName As String = Environment.UserDomainName

                Dim SW_XML As String = XML.structToXML(UR)

                ' Each value is URL-encoded so that characters such as & or = inside a name or the
                ' XML cannot split fields. For example, a domain "A&B" is sent as "A%26B".
                Dim strPost As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}&XML={3}", WebUtility.UrlEncode(DomainName), WebUtility.UrlEncode(MachineName), WebUtility.UrlEncode(UserName), WebUtility.UrlEncode(SW_XML))

                Dim Ascii_Encoding As New ASCIIEncoding()
                ' UrlEncode leaves only ASCII characters (others become their UTF-8 bytes as %XX), so
                ' ContentLength below is the length of strPost.
                Dim postData As Byte() = Ascii_Encoding.GetBytes(strPost)

                Dim Request As HttpWebRequest = WebRequest.Create(URL)
                Request.ClientCertificates.Add(The_Client_Certificate)
                Request.Credentials = CredentialCache.DefaultCredentials
                Request.Method = "POST"
                Request.ContentType = "application/x-www-form-urlencoded"
                ' ContentLength must equal the bytes written below; otherwise the request stream
                ' raises an error when it is closed.
                Request.ContentLength = postData.Length

                Dim Post_Stream As Stream = Request.GetRequestStream()
                Post_Stream.Write(postData, 0, postData.Length)
                Post_Stream.Close()

                ' A non-success status throws here, so the Catch logs the message and returns
                ' False.
                Dim Response As HttpWebResponse = Request.GetResponse()

                Dim The_Response_Stream = Response.GetResponseStream()
                Dim The_StatusDescription = Response.StatusDescription

                Dim The_Reader As New StreamReader(The_Response_Stream)
                Dim Data As String = The_Reader.ReadToEnd()
                Response.Close()
                DP_SystemAffinity = True
                ' The server's reply text is written to the log on success.
                Log("DP_SystemAffinity OK : " & Data)

            Catch ex As Exception
                Log("DP_SystemAffinity Fail: " & ex.Message)
                DP_SystemAffinity = False
            End Try

        End If


    End Function

    ''' <summary>
    ''' Asks the server for its latest news value and returns the reply body as text. When DP_URL is
    ''' empty nothing is assigned, so the function returns Nothing.
    ''' </summary>
    Public Function DP_LatestNewsUTC() As String

        If DP_URL <> "" Then

            Dim URL As String = DP_URL & "/LatestNewsUTC.aspx"

            Dim MachineName As String = Environment.MachineName
            Dim UserName As String = Environment.UserName
            Dim DomainName As String = Environment.UserDomainName


            Try

                ' Unlike the other posts, these three values are placed into the body as they are,
                ' without URL encoding.
                Dim strPost As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}", DomainName, MachineName, UserName)

                Dim Ascii_Encoding As New ASCIIEncoding()
                Dim postData As Byte() = Ascii_Encoding.GetBytes(strPost)

                Dim Request As HttpWebRequest = WebRequest.Create(URL)
                Request.ClientCertificates.Add(The_Client_Certificate)
                Request.Credentials = CredentialCache.DefaultCredentials
                Request.Method = "POST"
                Request.ContentType = "application/x-www-form-urlencoded"
                Request.ContentLength = postData.Length

                Dim Post_Stream As Stream = Request.GetRequestStream()
                Post_Stream.Write(postData, 0, postData.Length)
                Post_Stream.Close()

                Dim Response As HttpWebResponse = Request.GetResponse()

                Dim The_Response_Stream = Response.GetResponseStream()
                Dim The_StatusDescription = Response.StatusDescription

                Dim The_Reader As New StreamReader(The_Response_Stream)
                ' The returned value is the full response body, unparsed.
                DP_LatestNewsUTC = The_Reader.ReadToEnd()
                Response.Close()

            Catch ex As Exception
                ' On failure the exception message is returned in place of the reply, so a caller
                ' receives a string in both cases.
                DP_LatestNewsUTC = ex.Message
            End Try

        End If

    End Function

    ''' <summary>
    ''' Same POST pattern as DP_SystemAffinity, but the software list and the feature list go as two
    ''' separate XML fields, XML_SW and XML_Feature.
    ''' </summary>
    Public Function DP_SW(ByVal SW() As SW_Rec_Type, ByVal FE() As Feature_Rec_Type) As Boolean
        DP_SW = False

        If DP_URL <> "" Then

            Dim URL As String = DP_URL & "/INV_SW.aspx"
            Log("Sending SW inventory data to " & URL)

            Try

                Dim MachineName As String = Environment.MachineName
                Dim UserName As String = Environment.UserName
                Dim DomainName As String = Environment.UserDomainName


                Dim SW_XML As String = XML.structToXML(SW)
                Dim FE_XML As String = XML.structToXML(FE)

                ' Both XML documents are URL-encoded, so the body is pure ASCII and its byte count
                ' matches its character count.
                Dim strPost As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}&XML_SW={3}&XML_Feature={4}", WebUtility.UrlEncode(DomainName), WebUtility.UrlEncode(MachineName), WebUtility.UrlEncode(UserName), WebUtility.UrlEncode(SW_XML), WebUtility.UrlEncode(FE_XML))

                Dim Ascii_Encoding As New ASCIIEncoding()
                Dim postData As Byte() = Ascii_Encoding.GetBytes(strPost)

                Dim Request As HttpWebRequest = WebRequest.Create(URL)
                Request.ClientCertificates.Add(The_Client_Certificate)
                Request.Credentials = CredentialCache.DefaultCredentials
                Request.Method = "POST"
                Request.ContentType = "application/x-www-form-urlencoded"
                Request.ContentLength = postData.Length

                Dim Post_Stream As Stream = Request.GetRequestStream()
                Post_Stream.Write(postData, 0, postData.Length)
                Post_Stream.Close()

                Dim Response As HttpWebResponse = Request.GetResponse()

                Dim The_Response_Stream = Response.GetResponseStream()
                Dim The_StatusDescription = Response.StatusDescription

                Dim The_Reader As New StreamReader(The_Response_Stream)
                Dim Data As String = The_Reader.ReadToEnd()
                Response.Close()
                DP_SW = True
                Log("DP_SW OK : " & Data)

            Catch ex As Exception
                Log("DP_SW Fail: " & ex.Message)
                DP_SW = False
            End Try

        End If


    End Function

    ''' <summary>
    ''' Same POST pattern for a single hardware record, sent in the XML_HW field.
    ''' </summary>
    Public Function DP_HW(ByVal HW As System_Rec_Type) As Boolean
        DP_HW = False

        If DP_URL <> "" Then

            Dim URL As String = DP_URL & "/INV_HW.aspx"
            Log("Sending HW inventory data to " & URL)

            Try

                Dim MachineName As String = Environment.MachineName
                Dim UserName As String = Environment.UserName
                Dim DomainName As String = Environment.UserDomainName


                ' A single System_Rec_Type value, not an array, is serialized here.
                Dim SW_XML As String = XML.structToXML(HW)

                Dim strPost As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}&XML_HW={3}", WebUtility.UrlEncode(DomainName), WebUtility.UrlEncode(MachineName), WebUtility.UrlEncode(UserName), WebUtility.UrlEncode(SW_XML))

                Dim Ascii_Encoding As New ASCIIEncoding()
                Dim postData As Byte() = Ascii_Encoding.GetBytes(strPost)

                Dim Request As HttpWebRequest = WebRequest.Create(URL)
                Request.ClientCertificates.Add(The_Client_Certificate)
                Request.Credentials = CredentialCache.DefaultCredentials
                Request.Method = "POST"
                Request.ContentType = "application/x-www-form-urlencoded"
                Request.ContentLength = postData.Length

                Dim Post_Stream As Stream = Request.GetRequestStream()
                Post_Stream.Write(postData, 0, postData.Length)
                Post_Stream.Close()

                Dim Response As HttpWebResponse = Request.GetResponse()

                Dim The_Response_Stream = Response.GetResponseStream()
                Dim The_StatusDescription = Response.StatusDescription

                Dim The_Reader As New StreamReader(The_Response_Stream)
                Dim Data As String = The_Reader.ReadToEnd()
                Response.Close()
                DP_HW = True
                Log("DP_HW OK : " & Data)

            Catch ex As Exception
                Log("DP_HW Fail: " & ex.Message)
                DP_HW = False
            End Try

        End If


    End Function
    ''' <summary>
    ''' Reports whether the local machine's trusted root store holds a certificate whose subject
    ''' matches the fixed literal. Spaces are stripped from both sides and the case is ignored, so
    ''' "CN = X Y" and "cn=xy" compare equal. The loop stops at the first match.
    ''' </summary>
    Function DP_CA_Cert_IsValid() As Boolean
        DP_CA_Cert_IsValid = False

        ' The store is opened read-only and closed after the loop. An error from Open is not
        ' caught and propagates to the caller.
        Dim store1 As New X509Store(StoreName.Root, StoreLocation.LocalMachine)
        store1.Open(OpenFlags.ReadOnly)

        For Each cert1 As X509Certificate2 In store1.Certificates


            If cert1.SubjectName.Name.Replace(" ", "").ToUpper = "CN = SOLMEREN-Deploy Root".Replace(" ", "").ToUpper Then

                DP_CA_Cert_IsValid = True
                Exit For

            End If

        Next

        store1.Close()
    End Function
    ''' <summary>
    ''' Looks in the local machine's personal store for a certificate issued by the same root whose
    ''' subject equals X500MachineName, again with spaces stripped and case ignored, and that is
    ''' inside its validity window right now. The first such certificate becomes
    ''' The_Client_Certificate for every later DP_ post. When none qualifies, the result is False
    ''' and The_Client_Certificate keeps its earlier value.
    ''' </summary>
    Function DP_Client_Cert_IsValid() As Boolean
        DP_Client_Cert_IsValid = False

        Dim The_Store As New X509Store(StoreName.My, StoreLocation.LocalMachine)
        The_Store.Open(OpenFlags.ReadOnly)

        For Each cert1 As X509Certificate2 In The_Store.Certificates

            If cert1.Issuer.Replace(" ", "").ToUpper = "CN = SOLMEREN-Deploy Root".Replace(" ", "").ToUpper Then

                If cert1.SubjectName.Name.Replace(" ", "").ToUpper = X500MachineName.Replace(" ", "").ToUpper Then
                    ' NotBefore and NotAfter are local times, so they are compared with Now rather
                    ' than the UTC time. Both ends count as valid.
                    If cert1.NotBefore <= Now And cert1.NotAfter >= Now Then
                        The_Client_Certificate = cert1
                        DP_Client_Cert_IsValid = True
                        Exit For
                    End If
                End If

            End If

        Next

        The_Store.Close()
    End Function

    ''' <summary>
    ''' Same POST pattern for the Windows Update list, sent in the XML_WU field.
    ''' </summary>
    Public Function DP_WU(ByVal W() As WU_Structure_Type) As Boolean
        DP_WU = False

        If DP_URL <> "" Then

            Dim URL As String = DP_URL & "/INV_WU.aspx"
            Log("Sending Windows Update data to " & URL)

            Try

                Dim MachineName As String = Environment.MachineName
                Dim UserName As String = Environment.UserName
                Dim DomainName As String = Environment.UserDomainName

                Dim SW_XML As String = XML.structToXML(W)

                Dim strPost As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}&XML_WU={3}", WebUtility.UrlEncode(DomainName), WebUtility.UrlEncode(MachineName), WebUtility.UrlEncode(UserName), WebUtility.UrlEncode(SW_XML))

                Dim Ascii_Encoding As New ASCIIEncoding()
                Dim postData As Byte() = Ascii_Encoding.GetBytes(strPost)

                Dim Request As HttpWebRequest = WebRequest.Create(URL)
                Request.ClientCertificates.Add(The_Client_Certificate)
                Request.Credentials = CredentialCache.DefaultCredentials
                Request.Method = "POST"
                Request.ContentType = "application/x-www-form-urlencoded"
                Request.ContentLength = postData.Length

                Dim Post_Stream As Stream = Request.GetRequestStream()
                Post_Stream.Write(postData, 0, postData.Length)
                Post_Stream.Close()

                Dim Response As HttpWebResponse = Request.GetResponse()

                Dim The_Response_Stream = Response.GetResponseStream()
                Dim The_StatusDescription = Response.StatusDescription

                Dim The_Reader As New StreamReader(The_Response_Stream)
                Dim Data As String = The_Reader.ReadToEnd()
                Response.Close()
                DP_WU = True
                Log("DP_WU OK : " & Data)

            Catch ex As Exception
                Log("DP_WU Fail: " & ex.Message)
                DP_WU = False
            End Try

        End If

    End Function
    ''' <summary>
    ''' Same POST pattern for task activity records, sent in the XML_TASKS field.
    ''' </summary>
    Public Function DP_TASKS(ByVal T() As TasksAction_Structure_Type) As Boolean
        DP_TASKS = False

        If DP_URL <> "" Then

            Dim URL As String = DP_URL & "/INV_TASKS.aspx"
            Log("Sending Task activity data to " & URL)

            Try

                Dim MachineName As String = Environment.MachineName
                Dim UserName As String = Environment.UserName
                Dim DomainName As String = Environment.UserDomainName

                ' The array of task records is serialized as one XML document.
                Dim SW_XML As String = XML.structToXML(T)

                Dim strPost As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}&XML_TASKS={3}", WebUtility.UrlEncode(DomainName), WebUtility.UrlEncode(MachineName), WebUtility.UrlEncode(UserName), WebUtility.UrlEncode(SW_XML))

                Dim Ascii_Encoding As New ASCIIEncoding()
                Dim postData As Byte() = Ascii_Encoding.GetBytes(strPost)

                Dim Request As HttpWebRequest = WebRequest.Create(URL)
                Request.ClientCertificates.Add(The_Client_Certificate)
                Request.Credentials = CredentialCache.DefaultCredentials
                Request.Method = "POST"
                Request.ContentType = "application/x-www-form-urlencoded"
                Request.ContentLength = postData.Length

                Dim Post_Stream As Stream = Request.GetRequestStream()
                Post_Stream.Write(postData, 0, postData.Length)
                Post_Stream.Close()

                Dim Response As HttpWebResponse = Request.GetResponse()

                Dim The_Response_Stream = Response.GetResponseStream()
                Dim The_StatusDescription = Response.StatusDescription

                Dim The_Reader As New StreamReader(The_Response_Stream)
                Dim Data As String = The_Reader.ReadToEnd()
                Response.Close()
                DP_TASKS = True
                Log("DP_Tasks OK : " & Data)

            Catch ex As Exception
                Log("DP_Tasks Fail: " & ex.Message)
                DP_TASKS = False
            End Try

        End If

    End Function
    ''' <summary>
    ''' Inserts or updates one update in the WU table, then reads its WU_ID back into the ByRef
    ''' record. DB_DO_Systems_WU and DB_DO_WU_History take that WU_ID as their key. It runs inside
    ''' the shared SQL_Transaction and returns False on any error after logging it.
    ''' </summary>
    Public Function DB_DO_WU(ByRef WU As WU_Structure_Type) As Boolean
        Dim SQL_SW As String

        DB_DO_WU = True

        Dim SQL_command As SqlCommand = SQL_Connection.CreateCommand


        If Not IsNothing(WU.Description) Then
            ' Every apostrophe in the description is stored as an acute accent.
            WU.Description = WU.Description.Replace("'", "´")
        End If


        If IsNothing(WU.KBArticleIDs) Then
            WU.KBArticleIDs = ""
        End If

        Try
            ' This one batch is an upsert: @@ROWCOUNT holds the row count of the UPDATE, so the
            ' INSERT runs only when no row with this Title and Revision existed.
            SQL_SW = "UPDATE WU SET Update_ID=@Update_ID, Category=@Category, LastDeploymentChangeTime=@LastDeploymentChangeTime,Description=@Description, KBArticles=@KBArticles, SupportUrl=@SupportUrl, MoreInfoUrl=@MoreInfoUrl  WHERE (Title=@Title AND Revision=@Revision) IF @@ROWCOUNT=0 " &
                " INSERT INTO WU (Update_ID,Revision,Title,Category,LastDeploymentChangeTime,Description,KBArticles,SupportUrl,MoreInfoUrl) " &
                " VALUES (@Update_ID,@Revision,@Title,@Category,@LastDeploymentChangeTime,@Description,@KBArticles,@SupportUrl,@MoreInfoUrl )"

            ' If(x, "") turns Nothing into an empty string, so every parameter carries a value
            ' when the command runs.
            SQL_command.Parameters.AddWithValue("@Update_ID", If(WU.Update_ID, ""))
            SQL_command.Parameters.AddWithValue("@Revision", If(WU.Revision, ""))
            SQL_command.Parameters.AddWithValue("@Title", If(WU.Title, ""))
            SQL_command.Parameters.AddWithValue("@Category", If(WU.Category, ""))
            ' Only the date part is stored, as text in yyyy-MM-dd form; the time of day is
            ' dropped.
            SQL_command.Parameters.AddWithValue("@LastDeploymentChangeTime", WU.LastDeploymentChangeTime.ToString("yyyy-MM-dd"))
            SQL_command.Parameters.AddWithValue("@Description", If(WU.Description, ""))
            SQL_command.Parameters.AddWithValue("@KBArticles", If(WU.KBArticleIDs, ""))
            SQL_command.Parameters.AddWithValue("@SupportUrl", If(WU.SupportUrl, ""))
            SQL_command.Parameters.AddWithValue("@MoreInfoUrl", If(WU.MoreInfoUrls, ""))

            ' SqlClient requires a command on a connection with an open local transaction to be
            ' enlisted in it; without this line the command would fail.
            SQL_command.Transaction = SQL_Transaction
            SQL_command.CommandText = SQL_SW
            SQL_Datareader = SQL_command.ExecuteReader
            While SQL_Datareader.Read

                Log(SQL_Datareader(0))

            End While
            ' The reader has to be closed before the same connection runs the next command,
            ' because the connection allows one open reader at a time.
            SQL_Datareader.Close()

            SQL_command.Transaction = SQL_Transaction
            ' The lookup reuses the parameters already added, so @Update_ID and @Revision keep the
            ' values of this record.
            SQL_command.CommandText = "Select WU_ID FROM WU  WHERE Update_ID=@Update_ID AND Revision=@Revision"
            SQL_Datareader = SQL_command.ExecuteReader
            While SQL_Datareader.Read
                ' When several rows match, the last one read wins. When none match, WU.WU_ID keeps
                ' the value it came in with.
                WU.WU_ID = SQL_Datareader(0)


            End While
            SQL_Datareader.Close()


        Catch ex As Exception
            ' The failing SQL text is logged next to the message, and the function returns False.
            Log("DB_DO_WU: " & ex.Message)
            Log("DB_DO_WU: " & SQL_SW)
            DB_DO_WU = False

        End Try

        Return DB_DO_WU


    End Function

    ''' <summary>
    ''' Removes every Systems_WU row belonging to the given system, inside the shared transaction.
    ''' It returns False and logs the statement if the delete fails.
    ''' </summary>
    Public Function DB_DO_Delete_Systems_WU(ByVal Systems_ID As Integer) As Boolean
        Dim SQL_SW As String

        DB_DO_Delete_Systems_WU = True

        Dim SQL_command As SqlCommand = SQL_Connection.CreateCommand


        Try
            ' The integer ID is written into the statement as a quoted literal, and SQL Server
            ' converts it for the comparison with Systems_ID.
            SQL_SW = "DELETE FROM Systems_WU WHERE Systems_ID ='" & Systems_ID.ToString & "'"

            SQL_command.Transaction = SQL_Transaction
            SQL_command.CommandText = SQL_SW
            SQL_Datareader = SQL_command.ExecuteReader
            While SQL_Datareader.Read

                Log(SQL_Datareader(0))

            End While
            SQL_Datareader.Close()


        Catch ex As Exception
            Log("DB_DO_Delets_Systems_WU: " & ex.Message)
            Log("DB_DO_WU: " & SQL_SW)
            DB_DO_Delete_Systems_WU = False

        End Try

        Return DB_DO_Delete_Systems_WU


    End Function

    ''' <summary>
    ''' Removes every WU_History row of the given system, inside the shared transaction, with the
    ''' same error handling as the Systems_WU delete.
    ''' </summary>
    Public Function DB_DO_Delete_WU_History(ByVal Systems_ID As Integer) As Boolean
        Dim SQL_SW As String

        DB_DO_Delete_WU_History = True

        Dim SQL_command As SqlCommand = SQL_Connection.CreateCommand


        Try
            SQL_SW = "DELETE FROM WU_History WHERE Systems_ID ='" & Systems_ID.ToString & "'"

            SQL_command.Transaction = SQL_Transaction
            SQL_command.CommandText = SQL_SW
            SQL_Datareader = SQL_command.ExecuteReader
            While SQL_Datareader.Read

                Log(SQL_Datareader(0))

            End While
            SQL_Datareader.Close()


        Catch ex As Exception
            Log("DB_DO_Delete_WU_History: " & ex.Message)
            Log("DB_DO_WU: " & SQL_SW)
            DB_DO_Delete_WU_History = False

        End Try

        Return DB_DO_Delete_WU_History


    End Function


    ''' <summary>
    ''' Turns the numeric operation and server-type codes of one history entry into text, then
    ''' inserts a WU_History row for the given system and update. For example, Operation 2 with
    ''' InstallServerType 5 is stored as "UnInstall" and "Others".
    ''' </summary>
    Public Function DB_DO_WU_History(ByVal Systems_ID As Integer, ByVal WU_ID As Integer, ByRef History As WU_History_Structure_Type) As Boolean
        Dim SQL_SW As String

        DB_DO_WU_History = True

        Dim SQL_command As SqlCommand = SQL_Connection.CreateCommand


        ' Only codes 1 and 2 have names; any other operation code, 0 included, is stored as
        ' "Other".
        Select Case History.Operation
            Case 1
                History.Operation_Text = "Install"

            Case 2
                History.Operation_Text = "UnInstall"

            Case Else
                History.Operation_Text = "Other"

        End Select

        ' Codes 3 and above, and negative codes, all map to "Others".
        Select Case History.InstallServerType
            Case 0
                History.InstallServerType_Text = "Default"

            Case 1
                History.InstallServerType_Text = "Managed Server"

            Case 2
                History.InstallServerType_Text = "MS Update Server"

            Case 3
                History.InstallServerType_Text = "Others"

            Case Else
                History.InstallServerType_Text = "Others"
        End Select


        Try
            ' The quoted colons in the time format are literal, so the current culture's time
            ' separator cannot change them. The stored value reads like 2 digits for hour, minute
            ' and second, for example 14:05:09.
            SQL_SW = "INSERT INTO WU_History (Systems_ID,WU_ID,ActionTime,Operation,OperationText,HResult,SourceServerType,ServerTypeText) " &
                " VALUES ('" & Systems_ID.ToString & "','" & WU_ID.ToString & "','" & History.ActionTime.ToString("yyyy-MM-dd HH':'mm':'ss") & "','" & History.Operation.ToString & "','" & History.Operation_Text & "','" & History.HResult.ToString & "','" & History.InstallServerType.ToString & "','" & History.InstallServerType_Text & "')"

            SQL_command.Transaction = SQL_Transaction
            SQL_command.CommandText = SQL_SW
            SQL_Datareader = SQL_command.ExecuteReader
            While SQL_Datareader.Read

            End While
            SQL_Datareader.Close()
            SQL_Datareader.Close()


        Catch ex As Exception
            Log("DB_DO_WU_History: " & ex.Message)
            Log("DB_DO_WU_History: " & History.ActionTime.ToString)
            Log("DB_DO_WU: " & SQL_SW)
            DB_DO_WU_History = False

        End Try

        Return DB_DO_WU_History


    End Function

    ''' <summary>
    ''' Inserts or updates the row that links a system to an update, recording whether the update is
    ''' installed and which source reported it. It runs inside the shared transaction and returns
    ''' False on any error.
    ''' </summary>
    Public Function DB_DO_Systems_WU(ByVal Systems_ID As Integer, ByVal WU_ID As Integer, ByRef WU As WU_Structure_Type) As Boolean
        Dim SQL_SW As String

        DB_DO_Systems_WU = True

        Dim SQL_command As SqlCommand = SQL_Connection.CreateCommand


        Try
            Dim Format As String = "yyyyMMdd"
            Dim Parsed_Date As DateTime

            ' Deadline is kept only if it is exactly 8 digits in year-month-day form. Any other
            ' text, such as "31/01" or an empty value, is replaced by an empty string before the
            ' insert.
            If Not DateTime.TryParseExact(WU.Deadline, Format, New CultureInfo("en-US"), DateTimeStyles.None, Parsed_Date) Then
                WU.Deadline = ""
            End If

            ' Each source flag builds its own upsert that sets only that flag on an existing row.
            ' A new row gets that flag as '1' and the other as '0'.
            If WU.IsManagedServer = True Then
                SQL_SW = "UPDATE Systems_WU SET Isinstalled='" & WU.IsInstalled.ToString & "' , IsManagedServer='1' WHERE Systems_Id = '" & Systems_ID.ToString & "' AND WU_ID = '" & WU_ID.ToString & "' " &
                    "IF @@ROWCOUNT=0 " &
                    "INSERT INTO Systems_WU (Systems_ID,WU_ID,Deadline,IsInstalled,IsManagedServer,IsWindowsUpdate) VALUES ('" & Systems_ID.ToString & "','" & WU_ID.ToString & "','" & WU.Deadline & "','" & WU.IsInstalled.ToString & "', '1', '0')"
            End If
            ' When both flags are set, this statement replaces the previous one, so only the
            ' Windows Update flag is written. When neither is set, SQL_SW stays Nothing and
            ' ExecuteReader throws because CommandText is empty, which returns False.
            If WU.IsWindowsUpdate Then
                SQL_SW = "UPDATE Systems_WU SET Isinstalled='" & WU.IsInstalled.ToString & "' , IsWindowsUpdate='1'WHERE Systems_Id = '" & Systems_ID.ToString & "' AND WU_ID = '" & WU_ID.ToString & "' " &
                    "IF @@ROWCOUNT=0 " &
                    "INSERT INTO Systems_WU (Systems_ID,WU_ID,Deadline,IsInstalled,IsManagedServer,IsWindowsUpdate) VALUES ('" & Systems_ID.ToString & "','" & WU_ID.ToString & "','" & WU.Deadline & "','" & WU.IsInstalled.ToString & "', '0', '1')"
            End If

            SQL_command.Transaction = SQL_Transaction
            SQL_command.CommandText = SQL_SW
            ' The reader is drained and closed even though the batch returns no rows, so the
            ' connection is free for the next command.
            SQL_Datareader = SQL_command.ExecuteReader
            While SQL_Datareader.Read

            End While
            SQL_Datareader.Close()


        Catch ex As Exception
            Log("DB_DO_Systems_WU: " & ex.Message)
            Log("DB_DO_Systems_WU Title: " & WU.Title)
            Log("DB_DO_WU SQL: " & SQL_SW)
            DB_DO_Systems_WU = False

        End Try

        Return DB_DO_Systems_WU


    End Function

End Module
