' Wraps a SOAP web service with three operations that move data as base64 byte arrays: Export and
' Export_App return file contents with a count and error lines, and Import sends file contents and
' gets back record counts and error lines. Each call packs its arguments into an object array in a
' fixed order and hands it to the SoapHttpClientProtocol base class. It then unpacks a result
' array whose slot 0 is the return value and whose later slots are the ByRef outputs in
' declaration order. Event-based calls finish in a private handler that wraps the raw array in a
' matching CompletedEventArgs class, which reads the same slots. The endpoint comes from
' application settings, and a flag records whether default credentials were chosen by the caller
' or set automatically for a localhost endpoint.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VelriZo1
    
    ''' <summary>
    ''' Client for the VelriZoSoap binding. Each operation comes in three forms: a blocking call, a
    ''' Begin/End pair, and an event-based Async call. All three send and read the same positional
    ''' parameter layout.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VelriZoSoap", [Namespace]:="http://tempuri.org/VelriZo/VelriZo")>  _
    Public Class VelriZo
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for ExportAsync; it stays Nothing until the first ExportAsync call
        ''' creates it, and that one delegate is reused for every later call.
        ''' </summary>
        Private ExportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created on the first ImportAsync call and reused after that; it routes each completion
        ''' to OnImportOperationCompleted.
        ''' </summary>
        Private ImportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created on the first Export_AppAsync call and reused after that; it routes each
        ''' completion to OnExport_AppOperationCompleted.
        ''' </summary>
        Private Export_AppOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' While False, moving Url from a localhost endpoint to a non-local one switches default
        ''' credentials off. It becomes True once the caller assigns UseDefaultCredentials, or when
        ''' the settings endpoint is not local.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter below while the flag is still
            ' False.
            Me.Url = Global.SolsaRia.MySettings.Default.SolsaRia_VelriZo1_VelriZo
            ' Example: a settings URL with host localhost on port 8080 counts as local and takes
            ' this branch; the same host on port 80 does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, which sets the flag to True, so the
                ' next line must come after it to mark the choice as automatic rather than the
                ' caller's.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set so that later Url changes never alter
                ' credentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current endpoint is local, default credentials
                ' were set automatically, and the new endpoint is not local. Example: moving from
                ' localhost port 8080 to a remote host turns them off, while moving between two
                ' localhost ports keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the flag stays False; going
                    ' through the shadowed property would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, True or False, marks the credential choice as the caller's, which
        ''' stops the Url setter from changing it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when an ExportAsync call finishes, whether it succeeded, failed or was cancelled.
        ''' </summary>
        Public Event ExportCompleted As ExportCompletedEventHandler
        
        Public Event ImportCompleted As ImportCompletedEventHandler
        
        Public Event Export_AppCompleted As Export_AppCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. The attribute fixes the SOAP action and the wrapped literal style, and
        ''' the base class names request elements after this method's parameters. Only the first
        ''' twelve arguments are sent; the three ByRef parameters are filled from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VelriZo/VelriZo/Export", RequestNamespace:="http://tempuri.org/VelriZo/VelriZo", ResponseNamespace:="http://tempuri.org/VelriZo/VelriZo", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Export(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal QueryID As Integer, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean, ByRef CountExported As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ExportData() As Byte, ByRef ErrorDetails() As String) As Boolean
            ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
            ' error, so in that case the ByRef outputs below are never assigned.
            Dim results() As Object = Me.Invoke("Export", New Object() {UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, QueryID, ExportCount, MarkAsExported, InProgressApplications})
            ' Slot 0 holds the return value, and slots 1 to 3 follow the ByRef parameters in
            ' declaration order.
            CountExported = CType(results(1),Integer)
            ExportData = CType(results(2),Byte())
            ErrorDetails = CType(results(3),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback and asyncState go to the base
        ''' class, and EndExport must be called with the returned IAsyncResult to get the outputs.
        ''' </summary>
        Public Function BeginExport(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal QueryID As Integer, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Export", New Object() {UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, QueryID, ExportCount, MarkAsExported, InProgressApplications}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke waits if the call is still running and rethrows any failure; the slot layout
        ''' matches the one Export reads.
        ''' </summary>
        Public Function EndExport(ByVal asyncResult As System.IAsyncResult, ByRef CountExported As Integer, ByRef ExportData() As Byte, ByRef ErrorDetails() As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            CountExported = CType(results(1),Integer)
            ExportData = CType(results(2),Byte())
            ErrorDetails = CType(results(3),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub ExportAsync(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal QueryID As Integer, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean)
            Me.ExportAsync(UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, QueryID, ExportCount, MarkAsExported, InProgressApplications, Nothing)
        End Sub
        
        Public Overloads Sub ExportAsync(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal QueryID As Integer, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean, ByVal userState As Object)
            ' The delegate is built only once, so every completion passes through
            ' OnExportOperationCompleted.
            If (Me.ExportOperationCompleted Is Nothing) Then
                Me.ExportOperationCompleted = AddressOf Me.OnExportOperationCompleted
            End If
            ' Returns at once and the completion handler runs later. userState comes back on the
            ' event args, which lets a handler tell concurrent calls apart.
            Me.InvokeAsync("Export", New Object() {UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, QueryID, ExportCount, MarkAsExported, InProgressApplications}, Me.ExportOperationCompleted, userState)
        End Sub
        
        Private Sub OnExportOperationCompleted(ByVal arg As Object)
            ' ExportCompletedEvent is the hidden field behind the ExportCompleted event. When no
            ' handler is attached, the result is dropped and nothing is raised.
            If (Not (Me.ExportCompletedEvent) Is Nothing) Then
                ' The raw Results array is passed on unread, so an error or cancellation surfaces
                ' only when a handler reads a result property.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExportCompleted(Me, New ExportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the bytes first, then credentials and options, with ExecuteBusinessRules going as
        ''' a single Byte. It returns the first result slot untyped and fills four ByRef outputs
        ''' from slots 1 to 4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VelriZo/VelriZo/Import", RequestNamespace:="http://tempuri.org/VelriZo/VelriZo", ResponseNamespace:="http://tempuri.org/VelriZo/VelriZo", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Import(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal ImportData() As Byte, ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ImportID As Integer, ByVal PackageID As Integer, ByVal HasColumnHeaders As Boolean, ByVal ImportAsUnSubmit As Boolean, ByVal ExecuteBusinessRules As Byte, ByRef ErrorDetails() As String, ByRef TotalRecordsRecognized As Integer, ByRef ValidRecords As Integer, ByRef InvalidRecords As Integer) As Object
            Dim results() As Object = Me.Invoke("Import", New Object() {ImportData, UserName, Password, ClientAbbreviation, ImportID, PackageID, HasColumnHeaders, ImportAsUnSubmit, ExecuteBusinessRules})
            ErrorDetails = CType(results(1),String())
            TotalRecordsRecognized = CType(results(2),Integer)
            ValidRecords = CType(results(3),Integer)
            InvalidRecords = CType(results(4),Integer)
            ' Slot 0 is returned as Object without a cast, so its runtime type is whatever the XML
            ' serializer produced for the response.
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of Import; EndImport with the returned IAsyncResult gives the outputs.
        ''' </summary>
        Public Function BeginImport(ByVal ImportData() As Byte, ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ImportID As Integer, ByVal PackageID As Integer, ByVal HasColumnHeaders As Boolean, ByVal ImportAsUnSubmit As Boolean, ByVal ExecuteBusinessRules As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Import", New Object() {ImportData, UserName, Password, ClientAbbreviation, ImportID, PackageID, HasColumnHeaders, ImportAsUnSubmit, ExecuteBusinessRules}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Rethrows any failure of the call and reads the same five slots as Import.
        ''' </summary>
        Public Function EndImport(ByVal asyncResult As System.IAsyncResult, ByRef ErrorDetails() As String, ByRef TotalRecordsRecognized As Integer, ByRef ValidRecords As Integer, ByRef InvalidRecords As Integer) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ErrorDetails = CType(results(1),String())
            TotalRecordsRecognized = CType(results(2),Integer)
            ValidRecords = CType(results(3),Integer)
            InvalidRecords = CType(results(4),Integer)
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub ImportAsync(ByVal ImportData() As Byte, ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ImportID As Integer, ByVal PackageID As Integer, ByVal HasColumnHeaders As Boolean, ByVal ImportAsUnSubmit As Boolean, ByVal ExecuteBusinessRules As Byte)
            Me.ImportAsync(ImportData, UserName, Password, ClientAbbreviation, ImportID, PackageID, HasColumnHeaders, ImportAsUnSubmit, ExecuteBusinessRules, Nothing)
        End Sub
        
        Public Overloads Sub ImportAsync(ByVal ImportData() As Byte, ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ImportID As Integer, ByVal PackageID As Integer, ByVal HasColumnHeaders As Boolean, ByVal ImportAsUnSubmit As Boolean, ByVal ExecuteBusinessRules As Byte, ByVal userState As Object)
            ' Built once and reused, as for Export.
            If (Me.ImportOperationCompleted Is Nothing) Then
                Me.ImportOperationCompleted = AddressOf Me.OnImportOperationCompleted
            End If
            ' Returns at once; the result arrives through ImportCompleted.
            Me.InvokeAsync("Import", New Object() {ImportData, UserName, Password, ClientAbbreviation, ImportID, PackageID, HasColumnHeaders, ImportAsUnSubmit, ExecuteBusinessRules}, Me.ImportOperationCompleted, userState)
        End Sub
        
        Private Sub OnImportOperationCompleted(ByVal arg As Object)
            ' With no ImportCompleted handler attached, the completed result is discarded.
            If (Not (Me.ImportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ImportCompleted(Me, New ImportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Export_App takes the same parameters as Export, except that the ninth is the string
        ''' NorteRel instead of the integer QueryID. Its output layout matches Export's.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VelriZo/VelriZo/Export_App", RequestNamespace:="http://tempuri.org/VelriZo/VelriZo", ResponseNamespace:="http://tempuri.org/VelriZo/VelriZo", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Export_App(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal NorteRel As String, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean, ByRef CountExported As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ExportData() As Byte, ByRef ErrorDetails() As String) As Boolean
            ' NorteRel sits in the ninth slot, where Export puts QueryID. The element name sent
            ' comes from this method's parameter, so the two layouts are not interchangeable.
            Dim results() As Object = Me.Invoke("Export_App", New Object() {UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, NorteRel, ExportCount, MarkAsExported, InProgressApplications})
            CountExported = CType(results(1),Integer)
            ExportData = CType(results(2),Byte())
            ErrorDetails = CType(results(3),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of Export_App; EndExport_App with the returned IAsyncResult gives the
        ''' outputs.
        ''' </summary>
        Public Function BeginExport_App(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal NorteRel As String, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Export_App", New Object() {UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, NorteRel, ExportCount, MarkAsExported, InProgressApplications}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Rethrows any failure of the call and reads the same four slots as Export.
        ''' </summary>
        Public Function EndExport_App(ByVal asyncResult As System.IAsyncResult, ByRef CountExported As Integer, ByRef ExportData() As Byte, ByRef ErrorDetails() As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            CountExported = CType(results(1),Integer)
            ExportData = CType(results(2),Byte())
            ErrorDetails = CType(results(3),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub Export_AppAsync(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal NorteRel As String, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean)
            Me.Export_AppAsync(UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, NorteRel, ExportCount, MarkAsExported, InProgressApplications, Nothing)
        End Sub
        
        Public Overloads Sub Export_AppAsync(ByVal UserName As String, ByVal Password As String, ByVal ClientAbbreviation As String, ByVal ExportInterfaceID As Integer, ByVal PackageID As Integer, ByVal PutColumnHeader As Boolean, ByVal ExcludeAlreadyExported As Boolean, ByVal CreateEmptyFile As Boolean, ByVal NorteRel As String, ByVal ExportCount As Integer, ByVal MarkAsExported As Boolean, ByVal InProgressApplications As Boolean, ByVal userState As Object)
            ' Built once and reused, as for Export.
            If (Me.Export_AppOperationCompleted Is Nothing) Then
                Me.Export_AppOperationCompleted = AddressOf Me.OnExport_AppOperationCompleted
            End If
            Me.InvokeAsync("Export_App", New Object() {UserName, Password, ClientAbbreviation, ExportInterfaceID, PackageID, PutColumnHeader, ExcludeAlreadyExported, CreateEmptyFile, NorteRel, ExportCount, MarkAsExported, InProgressApplications}, Me.Export_AppOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' With no Export_AppCompleted handler attached, the completed result is discarded.
        ''' </summary>
        Private Sub OnExport_AppOperationCompleted(ByVal arg As Object)
            If (Not (Me.Export_AppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Export_AppCompleted(Me, New Export_AppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending event-based call that was started with this userState. Its
        ''' completion then reports Cancelled, and reading any result property from it throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a service on this machine: the host must be localhost,
        ''' compared without regard to case, on a port of 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any parsing is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException. That
            ' exception reaches the caller, including the Url setter and the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries the raw result array of an ExportAsync call to ExportCompleted handlers; each
    ''' property reads one slot in the layout Export uses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept exactly as received from the base class; each property below indexes it directly.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws when the call failed or was cancelled, so handlers should check Error and
                ' Cancelled before reading any result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property CountExported() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 holds the exported count, as in Export.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        Public ReadOnly Property ExportData() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 2 holds the exported bytes, decoded from base64 by the serializer.
                Return CType(Me.results(2),Byte())
            End Get
        End Property
        
        Public ReadOnly Property ErrorDetails() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 3 holds the error lines.
                Return CType(Me.results(3),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the raw result array of an ImportAsync call, in the same five-slot layout Import
    ''' reads.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ImportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' Returned as Object without a cast, matching Import.
                Return Me.results(0)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDetails() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' Every getter first applies the same failure and cancellation check before it
                ' reads its slot.
                Return CType(Me.results(1),String())
            End Get
        End Property
        
        Public ReadOnly Property TotalRecordsRecognized() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slots 2 to 4 hold the recognized, valid and invalid record counts, in that
                ' order.
                Return CType(Me.results(2),Integer)
            End Get
        End Property
        
        Public ReadOnly Property ValidRecords() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),Integer)
            End Get
        End Property
        
        Public ReadOnly Property InvalidRecords() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the raw result array of an Export_AppAsync call, in the same layout as
    ''' ExportCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Export_AppCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Throws on failure or cancellation before reading slot 0, like the other getters.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property CountExported() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        Public ReadOnly Property ExportData() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),Byte())
            End Get
        End Property
        
        Public ReadOnly Property ErrorDetails() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for ExportCompleted; sender is the client instance that started the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub ExportCompletedEventHandler(ByVal sender As Object, ByVal e As ExportCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for ImportCompleted; sender is the client instance that started the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub ImportCompletedEventHandler(ByVal sender As Object, ByVal e As ImportCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for Export_AppCompleted; sender is the client instance that started the
    ''' call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub Export_AppCompletedEventHandler(ByVal sender As Object, ByVal e As Export_AppCompletedEventArgs)
    
End Namespace
