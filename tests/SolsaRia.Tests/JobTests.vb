<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test for each job of ../shared/JOBS.md, through frmWSTester as the program joins it.</summary>
Public Class JobTests

    Private Const ImportHeader As String = "ID,Status,FirstName,LastName,City" & vbCrLf

    <Fact>
    Public Sub Start_OpensTheMainWindowInExportMode()
        ' No FormDriver is made here, so the client configuration system is put back directly,
        ' before the main window reads its appSettings.
        FormDriver.UseClientConfiguration()
        ' Run blocks until the main window closes, so the window can only be read from a timer
        ' tick on this thread.
        Dim app As New Global.SolsaRia.My.MyApplication
        Dim strSeen As String = Nothing
        Dim tmrLook As New Timer With {.Interval = 100}
        ' The timer stops itself first, so only one tick runs and only one form is closed. If the
        ' first open form is not a frmWSTester, strSeen stays Nothing and the assert fails.
        AddHandler tmrLook.Tick, Sub()
                                     tmrLook.Stop()
                                     Dim main = TryCast(Application.OpenForms(0), frmWSTester)
                                     If main IsNot Nothing Then strSeen = main.Text & "|" & main.rbtnExport.Checked & "|" & main.chkImportAsUnSubmit.Enabled & "|" & main.chkImportAsUnSubmit.Checked
                                     ' Closing the main window ends app.Run, so control reaches
                                     ' the assert below.
                                     Application.OpenForms(0).Close()
                                 End Sub
        tmrLook.Start()
        app.Run(New String() {})
        ' Expected: the window title, Export mode selected, and the unsubmit box both disabled and
        ' unchecked.
        Assert.Equal("Test DataTransfer Web Service|True|False|False", strSeen)
    End Sub

    <Fact>
    Public Sub SwitchMode_EnablesTheControlsOfThatMode()
        Using d As New FormDriver
            d.Form.rbtnImport.PerformClick()
            Assert.Equal("Import File Name", d.Form.lblFileOrPath.Text)
            ' And and Or evaluate both sides. Assert.True here needs every control enabled, and
            ' Assert.False on the next line needs every control to be false.
            Assert.True(d.Form.chkImportAsUnSubmit.Enabled And d.Form.rbtnBusRulesAndEmails.Enabled)
            Assert.False(d.Form.txtQueryID.Enabled Or d.Form.TxtGALRAFEN.Visible Or d.Form.ChkInprogress.Enabled)
            d.Form.rbtnExport.PerformClick()
            Assert.Equal("Export File Path", d.Form.lblFileOrPath.Text)
            Assert.False(d.Form.chkImportAsUnSubmit.Enabled Or d.Form.rbtnNoBusRules.Enabled)
            Assert.True(d.Form.txtQueryID.Enabled And d.Form.TxtGALRAFEN.Visible And d.Form.chkMarkExported.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Export_WritesTheSubmittedRecordsToTheFolder()
        Using d As New FormDriver
            d.Form.chkColumnHeaders.Checked = True
            ' Press gives one text for each dialog, and Single requires exactly one. With headers
            ' on, the file's first line is the stub's column line, whose first column is ID.
            Assert.StartsWith("Exported 3 record(s)" & vbCrLf & "Time taken : ", d.Press(d.Form.btnExecute).Single())
            ' Only 1001, 1002 and 1004 have status Submitted in records.txt. 1003 is left out
            ' because in-progress records are not asked for here.
            Assert.Equal("ID 1001 1002 1004", d.ExportedIDs())
        End Using
    End Sub

    <Fact>
    Public Sub ExportByGalrafenList_CallsExportApp()
        Using d As New FormDriver
            d.Form.TxtGALRAFEN.Text = "1004,1002"
            ' A GALRAFEN list makes the form call Export_App, which sends the list as NorteRel.
            Assert.StartsWith("Exported 2 record(s)", d.Press(d.Form.btnExecute).Single())
            ' The stub filters its own record list by the IDs, so records come out in stored
            ' order. The list "1004,1002" therefore gives "1002 1004".
            Assert.Equal("1002 1004", d.ExportedIDs())
        End Using
    End Sub

    <Fact>
    Public Sub ExportAsync_WritesTheFileWhenTheCallCompletes()
        Using d As New FormDriver
            d.Form.chkAsync.Checked = True
            Assert.StartsWith("Exported 3 record(s)", d.Press(d.Form.btnExecute).Single())
            Assert.Equal("1001 1002 1004", d.ExportedIDs())
            ' ExportedIDs requires exactly one expData file in Folder, so the first file is
            ' deleted before the second export.
            File.Delete(Directory.GetFiles(d.Folder).Single())
            d.Form.TxtGALRAFEN.Text = "1004,1002"
            Assert.StartsWith("Exported 2 record(s)", d.Press(d.Form.btnExecute).Single())
            Assert.Equal("1002 1004", d.ExportedIDs())
        End Using
    End Sub

    <Fact>
    Public Sub Import_SendsTheFileAndShowsItsTotals()
        Using d As New FormDriver
            d.Form.rbtnImport.PerformClick()
            d.Form.txtFilename.Text = Path.Combine(d.Folder, "import.txt")
            ' The blank middle line is skipped by the stub and is not counted, so the total is 2
            ' rather than 3.
            File.WriteAllText(d.Form.txtFilename.Text, ImportHeader & "2001,Submitted,Ola,Nord,Tromso" & vbCrLf & vbCrLf & "2002,Submitted,Kari,Sand,Molde" & vbCrLf)
            d.Form.chkColumnHeaders.Checked = True
            d.Form.chkImportAsUnSubmit.Checked = True
            d.Form.rbtnBusRulesNoEmails.Checked = True
            ' Business rules are taken but ignored by the stub, so rbtnBusRulesNoEmails only
            ' exercises the form's path. The totals come from the stub's TotalRecordsRecognized,
            ' ValidRecords and InvalidRecords outputs.
            Assert.StartsWith("Total Records : 2" & vbCrLf & "Valid Records : 2" & vbCrLf & "Invalid Records : 0" & vbCrLf, d.Press(d.Form.btnExecute).Single())
            ' Skip(4) passes the four records loaded from records.txt. ImportAsUnSubmit makes the
            ' stub overwrite each imported status, so "Submitted" becomes InProgress.
            Assert.Equal("2001 InProgress|2002 InProgress", String.Join("|", d.Service.Records.Skip(4).Select(Function(r) r.Fields(0) & " " & r.Fields(1))))
        End Using
    End Sub

    <Fact>
    Public Sub ImportAsync_ShowsTheTotalsWhenTheCallCompletes()
        Using d As New FormDriver
            d.Form.rbtnImport.PerformClick()
            d.Form.chkAsync.Checked = True
            d.Form.txtFilename.Text = Path.Combine(d.Folder, "import.txt")
            ' There is no header here, so line numbers count from the first data line, and the
            ' last line has no line break but is still read. The status "x" is replaced with
            ' Submitted on import.
            File.WriteAllText(d.Form.txtFilename.Text, "2001,x,Ola,Nord,Tromso" & vbCrLf & "2002,x,Kari" & vbCrLf & "2003,x,Per,Berg,Hamar")
            Dim strShown = d.Press(d.Form.btnExecute).Single()
            Assert.StartsWith("Total Records : 3" & vbCrLf & "Valid Records : 2" & vbCrLf & "Invalid Records : 1" & vbCrLf, strShown)
            Assert.EndsWith(vbCrLf & "Line 2: expected 5 fields, found 3" & vbCrLf, strShown)
            ' 4 loaded records plus the 2 valid imported ones gives 6.
            Assert.Equal(6, d.Service.Records.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ServiceFailure_OpensTheErrorsDialog()
        Using d As New FormDriver
            d.Form.txtPassword.Text = "wrong"
            ' A bad login leaves the stub's result False and adds one error. The dialog text is
            ' the Errors dialog's header and details joined by the driver. The pattern accepts
            ' either decimal separator in the time.
            Assert.Matches("^Time taken : [0-9.,]+ seconds" & vbCrLf & "Login failed: ", d.Press(d.Form.btnExecute).Single())
            Assert.Empty(Directory.GetFiles(d.Folder))
        End Using
    End Sub

    <Fact>
    Public Sub InputCheck_StopsTheCallWithItsMessage()
        Using d As New FormDriver
            d.Form.txtUsername.Text = ""
            ' The form's input check stops the call before any request, so exactly one message box
            ' appears and no file is written.
            Assert.Equal({"Please specify a value for User Name"}, d.Press(d.Form.btnExecute))
            Assert.Empty(Directory.GetFiles(d.Folder))
        End Using
    End Sub

    <Fact>
    Public Sub ClientCertificate_IsLoadedForTheCall()
        Using d As New FormDriver
            d.Form.chkCertificate.Checked = True
            Assert.True(d.Form.txtCertFilename.Enabled And d.Form.btnBrowseCertFile.Enabled)
            d.Form.txtCertFilename.Text = "client.cer"
            Assert.StartsWith("Exported 3 record(s)", d.Press(d.Form.btnExecute).Single())
            d.Form.txtCertFilename.Text = "records.txt"
            ' records.txt is not a certificate, so loading it fails, and the single dialog reports
            ' a cryptographic failure instead of an export count.
            Assert.Contains("Cryptographic", d.Press(d.Form.btnExecute).Single())
        End Using
    End Sub

    <Fact>
    Public Sub Browse_ChoosesAFolderAFileAndACertificate()
        Using d As New FormDriver
            ' The driver accepts each file or folder dialog through its AcceptButton, so the
            ' preset path is what the dialog returns.
            d.Form.FolderBrowserDialog1.SelectedPath = Path.GetTempPath()
            d.Press(d.Form.btnBrowseExpImpFile)
            ' The trailing separator is trimmed on both sides, because the chosen path may come
            ' back with or without one.
            Assert.Equal(Path.GetTempPath().TrimEnd("/"c), d.Form.txtFilename.Text.TrimEnd("/"c))
            d.Form.rbtnImport.PerformClick()
            d.Form.OpenFileDialog1.FileName = Path.GetFullPath("records.txt")
            ' For a file dialog, the driver records the dialog's title, so the title is checked
            ' here and the chosen path on the next line.
            Assert.Equal("Choose Import data file", d.Press(d.Form.btnBrowseExpImpFile).Single())
            Assert.Equal(Path.GetFullPath("records.txt"), d.Form.txtFilename.Text)
            d.Form.chkCertificate.Checked = True
            d.Form.OpenFileDialog1.FileName = Path.GetFullPath("client.cer")
            Assert.Equal("Choose client certificate file", d.Press(d.Form.btnBrowseCertFile).Single())
            Assert.Equal(Path.GetFullPath("client.cer"), d.Form.txtCertFilename.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Proxy_AsyncCallsRaiseTheirCompletedEvents()
        Using d As New FormDriver
            Dim ws As New VelriZo With {.Url = d.Form.txtWSURL.Text}
            Dim export As ExportCompletedEventArgs = Nothing
            Dim exportApp As Export_AppCompletedEventArgs = Nothing
            Dim import As ImportCompletedEventArgs = Nothing
            AddHandler ws.ExportCompleted, Sub(sender, e) export = e
            AddHandler ws.Export_AppCompleted, Sub(sender, e) exportApp = e
            AddHandler ws.ImportCompleted, Sub(sender, e) import = e
            ' The count of 4 means the one record that is not Submitted was chosen too. The stub
            ' does that only when in-progress records are asked for. This call also marks all four
            ' as exported.
            ws.ExportAsync("demo", "demo", "DemoClnt", 1, 1, False, False, False, 0, 0, True, True)
            ' WaitFor pumps this thread's messages, so the completed event can be raised while the
            ' test waits on it.
            FormDriver.WaitFor(Function() export IsNot Nothing)
            ws.Export_AppAsync("demo", "demo", "DemoClnt", 1, 1, False, True, False, "1003,1004", 0, False, True)
            FormDriver.WaitFor(Function() exportApp IsNot Nothing)
            ' One unheaded five-field line with a new ID is one valid record.
            ws.ImportAsync(Text.Encoding.UTF8.GetBytes("2001,x,Ola,Nord,Tromso"), "demo", "demo", "DemoClnt", 1, 1, False, False, 0)
            FormDriver.WaitFor(Function() import IsNot Nothing)
            Assert.Equal(4, export.CountExported)
            Assert.Equal(0, exportApp.CountExported) ' both were marked exported by the first call
            ' Import's result is typed Object in the proxy, so it is converted before the test.
            Assert.True(CBool(import.Result) And import.ValidRecords = 1)
            ' Begin/End is the third calling style; End returns the result and fills the ByRef
            ' outputs. Record 1002 was marked exported by the first call, yet it is returned, so
            ' exclusion of exported records is off in this call.
            Dim ar = ws.BeginExport_App("demo", "demo", "DemoClnt", 1, 1, False, False, False, "1002", 0, False, False, Nothing, Nothing)
            Dim intCount As Integer, ayData As Byte() = Nothing, strErrors As String() = Nothing
            Assert.True(ws.EndExport_App(ar, intCount, ayData, strErrors))
            ' No column line is sent here, and each record line ends with vbCrLf.
            Assert.Equal("1002,Submitted,Jonas,Lind,Bergen" & vbCrLf, Text.Encoding.UTF8.GetString(ayData))
        End Using
    End Sub

    <Fact>
    Public Sub Proxy_CancelAsyncEndsThePendingCall()
        ' It takes the connection and never answers, so the call stays pending.
        Dim silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' The listener is started but never accepted from or answered, so the request cannot
        ' complete.
        silent.Start()
        Dim ws As New VelriZo With {.Url = "http://localhost:" & CType(silent.LocalEndpoint, Net.IPEndPoint).Port & "/VelriZo.asmx"}
        Dim done As ExportCompletedEventArgs = Nothing
        AddHandler ws.ExportCompleted, Sub(sender, e) done = e
        Dim state As New Object
        ' The state object ties the call to CancelAsync below, which cancels only the call started
        ' with that same object.
        ws.ExportAsync("demo", "demo", "DemoClnt", 1, 1, False, False, False, 0, 0, False, False, state)
        ws.CancelAsync(state)
        ' After cancelling, the completed event still arrives, with Cancelled set and the same
        ' UserState.
        FormDriver.WaitFor(Function() done IsNot Nothing)
        silent.Stop()
        Assert.True(done.Cancelled)
        Assert.Same(state, done.UserState)
    End Sub

End Class
