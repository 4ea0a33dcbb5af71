' Stand-in for the VelriZo web service: the real server can't be had here. It answers the SOAP 1.1
' calls Export, Export_App and Import of src/VelriZo1/Reference.vb from records held in memory.
' ExportInterfaceID, ImportID, PackageID, QueryID, CreateEmptyFile and ExecuteBusinessRules are
' taken but select nothing in the stand-in.
Public Class VelriZoService

    Private Const ServiceNs As String = "http://tempuri.org/VelriZo/VelriZo"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const Submitted As String = "Submitted"
    Private Const InProgress As String = "InProgress"

    Public Class Record
        Public Fields() As String
        Public Exported As Boolean
    End Class

    ''' <summary>
    ''' The column line of the data file. Every record has as many fields: the ID, the status, then
    ''' plain fields.
    ''' </summary>
    Public ReadOnly Columns() As String
    Public ReadOnly Records As New List(Of Record)

    Private ReadOnly listener As New HttpListener
    Private ReadOnly strUserName As String
    Private ReadOnly strPassword As String
    Private ReadOnly strClientAbbr As String

    Public Sub New(ByVal strPrefix As String, ByVal strUserName As String, ByVal strPassword As String, ByVal strClientAbbr As String, ByVal strDataFile As String)
        listener.Prefixes.Add(strPrefix)
        Me.strUserName = strUserName
        Me.strPassword = strPassword
        Me.strClientAbbr = strClientAbbr
        Dim strLines = File.ReadAllLines(strDataFile).Where(Function(l) Not l.StartsWith("#") AndAlso l.Trim() <> "").ToList()
        Columns = strLines(0).Split(","c)
        For Each strLine In strLines.Skip(1)
            Records.Add(New Record With {.Fields = strLine.Split(","c)})
        Next
    End Sub

    Public Sub Start()
        listener.Start()
        Dim tServe As New Thread(AddressOf Serve)
        tServe.IsBackground = True
        tServe.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    ' One request at a time, so the records need no lock.
    Private Sub Serve()
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch excError As Exception
                Exit Do ' the listener was stopped
            End Try
            Dim ayReply As Byte()
            Try
                ayReply = Answer(context.Request.InputStream)
            Catch excError As Exception
                context.Response.StatusCode = 500
                ayReply = Envelope(Sub(w)
                                       w.WriteStartElement("soap", "Fault", SoapNs)
                                       w.WriteElementString("faultcode", "soap:Server")
                                       w.WriteElementString("faultstring", excError.Message)
                                       w.WriteEndElement()
                                   End Sub)
            End Try
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(ayReply, 0, ayReply.Length)
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Reads the operation element in the SOAP body and its parameters by name, and answers with
    ''' the result and the ByRef outputs in the order that the proxy reads them.
    ''' </summary>
    Private Function Answer(ByVal sRequest As Stream) As Byte()
        Dim doc As New XmlDocument
        doc.Load(sRequest)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soap", SoapNs)
        Dim elOperation = doc.SelectSingleNode("/soap:Envelope/soap:Body/*", ns)
        Dim args = elOperation.ChildNodes.OfType(Of XmlElement)().ToDictionary(Function(e) e.LocalName, Function(e) e.InnerText)
        Dim strOperation = elOperation.LocalName
        Dim blnImport = strOperation = "Import"
        Dim blnResult As Boolean
        Dim strErrors As New List(Of String)
        ' Export: the count exported. Import: total, valid and invalid.
        Dim intCounts() As Integer = {0, 0, 0}
        Dim ayData As Byte() = {}

        If Not blnImport AndAlso strOperation <> "Export" AndAlso strOperation <> "Export_App" Then
            Throw New ArgumentException("Unknown operation " & strOperation)
        ElseIf args("UserName") <> strUserName OrElse args("Password") <> strPassword OrElse args("ClientAbbreviation") <> strClientAbbr Then
            strErrors.Add("Login failed: wrong user name, password or client abbreviation.")
        ElseIf blnImport Then
            intCounts = Import(Convert.FromBase64String(args("ImportData")), XmlConvert.ToBoolean(args("HasColumnHeaders")), _
                XmlConvert.ToBoolean(args("ImportAsUnSubmit")), strErrors)
            blnResult = strErrors.Count = 0
        Else
            Dim strIDs As List(Of String) = Nothing
            If strOperation = "Export_App" Then strIDs = args("NorteRel").Split(","c).Select(Function(s) s.Trim()).ToList()
            ayData = Export(strIDs, XmlConvert.ToBoolean(args("PutColumnHeader")), XmlConvert.ToBoolean(args("ExcludeAlreadyExported")), _
                XmlConvert.ToInt32(args("ExportCount")), XmlConvert.ToBoolean(args("MarkAsExported")), XmlConvert.ToBoolean(args("InProgressApplications")), intCounts(0))
            blnResult = True
        End If

        Return Envelope(Sub(w)
                            w.WriteStartElement(strOperation & "Response", ServiceNs)
                            w.WriteStartElement(strOperation & "Result")
                            ' Import's result is typed Object in the proxy, so it carries its type.
                            If blnImport Then w.WriteAttributeString("xsi", "type", XmlSchema.InstanceNamespace, "xsd:boolean")
                            w.WriteValue(blnResult)
                            w.WriteEndElement()
                            If blnImport Then
                                WriteErrors(w, strErrors)
                                w.WriteElementString("TotalRecordsRecognized", XmlConvert.ToString(intCounts(0)))
                                w.WriteElementString("ValidRecords", XmlConvert.ToString(intCounts(1)))
                                w.WriteElementString("InvalidRecords", XmlConvert.ToString(intCounts(2)))
                            Else
                                w.WriteElementString("CountExported", XmlConvert.ToString(intCounts(0)))
                                w.WriteStartElement("ExportData")
                                w.WriteBase64(ayData, 0, ayData.Length)
                                w.WriteEndElement()
                                WriteErrors(w, strErrors)
                            End If
                            w.WriteEndElement()
                        End Sub)
    End Function

    ''' <summary>
    ''' The submitted records, with the in-progress ones when asked, over only the IDs in strIDs
    ''' when it is given, as delimited lines.
    ''' </summary>
    Private Function Export(ByVal strIDs As List(Of String), ByVal blnColumnHeader As Boolean, ByVal blnExcludeExported As Boolean, _
            ByVal intLimit As Integer, ByVal blnMarkExported As Boolean, ByVal blnInProgress As Boolean, ByRef intCount As Integer) As Byte()
        Dim chosen = Records.Where(Function(r) (r.Fields(1) = Submitted OrElse (blnInProgress AndAlso r.Fields(1) = InProgress)) _
            AndAlso Not (blnExcludeExported AndAlso r.Exported) AndAlso (strIDs Is Nothing OrElse strIDs.Contains(r.Fields(0))))
        If intLimit > 0 Then chosen = chosen.Take(intLimit)
        Dim text As New StringBuilder
        If blnColumnHeader Then text.Append(String.Join(",", Columns) & vbCrLf)
        intCount = 0
        For Each r In chosen.ToList()
            text.Append(String.Join(",", r.Fields) & vbCrLf)
            If blnMarkExported Then r.Exported = True
            intCount += 1
        Next
        Return Encoding.UTF8.GetBytes(text.ToString())
    End Function

    ''' <summary>
    ''' Adds each valid line as a record and reports each invalid one. Returns the total, valid and
    ''' invalid counts.
    ''' </summary>
    Private Function Import(ByVal ayData As Byte(), ByVal blnColumnHeaders As Boolean, ByVal blnUnsubmit As Boolean, ByVal strErrors As List(Of String)) As Integer()
        Dim strLines = Encoding.UTF8.GetString(ayData).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        Dim intTotal As Integer
        For intLine = If(blnColumnHeaders, 1, 0) To strLines.Length - 1
            If strLines(intLine).Trim() = "" Then Continue For
            intTotal += 1
            Dim strFields = strLines(intLine).Split(","c)
            Dim lngID As Long
            Dim strReason As String = Nothing
            If strFields.Length <> Columns.Length Then
                strReason = "expected " & Columns.Length & " fields, found " & strFields.Length
            ElseIf Not Long.TryParse(strFields(0), lngID) Then
                strReason = "ID '" & strFields(0) & "' is not a number"
            ElseIf Records.Exists(Function(r) Long.Parse(r.Fields(0)) = lngID) Then
                strReason = "ID " & lngID & " is held already"
            End If
            If strReason Is Nothing Then
                strFields(1) = If(blnUnsubmit, InProgress, Submitted)
                Records.Add(New Record With {.Fields = strFields})
            Else
                strErrors.Add("Line " & (intLine + 1) & ": " & strReason & vbCrLf)
            End If
        Next
        Return {intTotal, intTotal - strErrors.Count, strErrors.Count}
    End Function

    Private Shared Sub WriteErrors(ByVal w As XmlWriter, ByVal strErrors As List(Of String))
        w.WriteStartElement("ErrorDetails")
        For Each strError In strErrors
            w.WriteElementString("string", strError)
        Next
        w.WriteEndElement()
    End Sub

    Private Shared Function Envelope(ByVal writeBody As Action(Of XmlWriter)) As Byte()
        Dim sReply As New MemoryStream
        Using w = XmlWriter.Create(sReply, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False), .NewLineHandling = NewLineHandling.Entitize})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteAttributeString("xmlns", "xsi", Nothing, XmlSchema.InstanceNamespace)
            w.WriteAttributeString("xmlns", "xsd", Nothing, XmlSchema.Namespace)
            w.WriteStartElement("Body", SoapNs)
            writeBody(w)
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Return sReply.ToArray()
    End Function

End Class
