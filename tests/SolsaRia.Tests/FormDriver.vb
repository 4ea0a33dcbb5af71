Imports System.Reflection

''' <summary>
''' Starts a stand-in service on a free localhost port and a frmWSTester pointed at it, as its user
''' fills it in. Every dialog that opens is read and closed by a timer; Press waits for them.
''' </summary>
Friend Class FormDriver
    Implements IDisposable

    Friend ReadOnly Service As VelriZoService
    Friend ReadOnly Form As frmWSTester
    Friend ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Friend ReadOnly Url As String
    Private ReadOnly dialogs As New List(Of String)
    Private ReadOnly closed As New HashSet(Of Form)
    Private WithEvents closer As New Timer With {.Interval = 50}

    Friend Sub New()
        Dim portFinder As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        portFinder.Start()
        Url = "http://localhost:" & CType(portFinder.LocalEndpoint, Net.IPEndPoint).Port & "/"
        portFinder.Stop()
        Service = New VelriZoService(Url, "demo", "demo", "DemoClnt", "records.txt")
        Service.Start()
        Directory.CreateDirectory(Folder)
        UseClientConfiguration()
        Control.CheckForIllegalCrossThreadCalls = True ' a control used off its own thread then throws
        Form = New frmWSTester
        Form.Show()
        Form.txtWSURL.Text = Url & "VelriZo.asmx"
        Form.txtUsername.Text = "demo"
        Form.txtPassword.Text = "demo"
        Form.txtFilename.Text = Folder
        closer.Start()
    End Sub

    ''' <summary>Clicks the button and returns the texts of the dialogs that it opened.</summary>
    Friend Function Press(ByVal button As Button, Optional ByVal intDialogs As Integer = 1) As List(Of String)
        dialogs.Clear()
        closed.Clear() ' Mono shows a file or folder dialog in the same form each time
        button.PerformClick()
        WaitFor(Function() dialogs.Count >= intDialogs)
        Return dialogs
    End Function

    ''' <summary>The first column of each line of the one export file in Folder.</summary>
    Friend Function ExportedIDs() As String
        Return String.Join(" ", File.ReadAllLines(Directory.GetFiles(Folder, "expData *.txt").Single()).Select(Function(l) l.Split(","c)(0)))
    End Function

    ''' <summary>
    ''' In the test host's AppDomain, Mono's web-services client puts a web configuration system in
    ''' place on its first call, and that one holds none of the appSettings that the form reads. This
    ''' puts back the client one that the program has in its own AppDomain.
    ''' </summary>
    Friend Shared Sub UseClientConfiguration()
        Dim manager = GetType(Configuration.ConfigurationManager)
        manager.GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, _
            Activator.CreateInstance(manager.Assembly.GetType("System.Configuration.ClientConfigurationSystem"), True))
    End Sub

    ''' <summary>Pumps this thread's messages until done is True, for at most 20 seconds.</summary>
    Friend Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim dtEnd = Now.AddSeconds(20)
        Do Until done() OrElse Now > dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' A message box or the Errors dialog is read and closed; a file or folder dialog is accepted.
    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f Is Form OrElse Not f.Visible OrElse Not closed.Add(f) Then Continue For
            Dim errors = TryCast(f, frmErrors)
            ' Mono's message box draws its text itself and keeps it in this field.
            Dim textField = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If errors IsNot Nothing Then
                dialogs.Add(errors.lblHeader.Text & vbCrLf & errors.txtDetails.Text)
            Else
                dialogs.Add(If(textField Is Nothing, f.Text, CStr(textField.GetValue(f))))
            End If
            Dim dialog = f
            f.BeginInvoke(New MethodInvoker(Sub()
                                                If dialog.AcceptButton IsNot Nothing Then dialog.AcceptButton.PerformClick() Else dialog.Close()
                                            End Sub))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
        Control.CheckForIllegalCrossThreadCalls = False
        Form.Dispose()
        Service.Stop()
        Directory.Delete(Folder, True)
    End Sub

End Class
