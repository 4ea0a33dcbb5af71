''' <summary>The rules that the jobs rest on: the input checks, the empty export and the proxy's address rule.</summary>
Public Class RuleTests

    ''' <summary>Presses Execute after setUp and returns the messages, checking that no call was made.</summary>
    Private Shared Function Rejected(ByVal setUp As Action(Of FormDriver)) As List(Of String)
        ' Each case gets a fresh driver, so setups cannot leak into one another.
        Using d As New FormDriver
            setUp(d)
            Dim strShown = d.Press(d.Form.btnExecute)
            ' No export file and the loaded count of 4 records unchanged together show that
            ' neither an export nor an import reached the stub.
            Assert.Empty(Directory.GetFiles(d.Folder, "expData *"))
            Assert.Equal(4, d.Service.Records.Count)
            Return strShown
        End Using
    End Function

    <Fact>
    Public Sub ValidateData_ShowsEachFaultAndStopsTheCall()
        ' Both blank fields are reported, one message each, user name first.
        Assert.Equal({"Please specify a value for User Name", "Please specify a value for Password"}, Rejected(Sub(d)
                                                                                                                  d.Form.txtUsername.Text = ""
                                                                                                                  d.Form.txtPassword.Text = ""
                                                                                                              End Sub))
        ' A negative Package ID is rejected, and a non-numeric Interface ID is rejected too.
        Assert.Equal({"Invalid Package ID"}, Rejected(Sub(d) d.Form.txtPackageID.Text = "-5"))
        Assert.Equal({"Invalid Interface ID"}, Rejected(Sub(d) d.Form.txtInterfaceID.Text = "abc"))
        Assert.Equal({"Invalid Export Record Limit"}, Rejected(Sub(d) d.Form.txtExpRecLimit.Text = "-1"))
        ' An empty entry between two commas makes the GALRAFEN list invalid.
        Assert.Equal({"Invalid GALRAFEN's"}, Rejected(Sub(d) d.Form.TxtGALRAFEN.Text = "1001,,1002"))
        ' In export mode, the file name box holds a folder, which must exist.
        Assert.Equal({"Specified folder for export file does not exist"}, Rejected(Sub(d) d.Form.txtFilename.Text = Path.Combine(d.Folder, "missing")))
        ' In import mode, the same box holds a file, which must exist.
        Assert.Equal({"Specified import file does not exist"}, Rejected(Sub(d)
                                                                           d.Form.rbtnImport.PerformClick()
                                                                           d.Form.txtFilename.Text = Path.Combine(d.Folder, "missing.txt")
                                                                       End Sub))
        ' A certificate file is checked only while chkCertificate is on.
        Assert.Equal({"Specified certification file does not exist"}, Rejected(Sub(d)
                                                                                   d.Form.chkCertificate.Checked = True
                                                                                   d.Form.txtCertFilename.Text = "missing.cer"
                                                                               End Sub))
    End Sub

    <Fact>
    Public Sub ValidateData_TakesANonNumericOptionalFieldAsZero()
        Using d As New FormDriver
            ' Unlike the Interface ID, a non-numeric Query ID does not stop the call. The stub
            ' ignores QueryID, so the normal three records still come back.
            d.Form.txtQueryID.Text = "abc"
            Assert.StartsWith("Exported 3 record(s)", d.Press(d.Form.btnExecute).Single())
        End Using
    End Sub

    <Fact>
    Public Sub ZeroRecordExport_WritesAFileOnlyWithCreateEmptyExportFile()
        Using d As New FormDriver
            ' Emptying the stub's records makes the export return a count of 0.
            d.Service.Records.Clear()
            Assert.StartsWith("No records were exported" & vbCrLf, d.Press(d.Form.btnExecute).Single())
            ' With a count of 0 and no CreateEmptyExportFile, the form writes no file.
            Assert.Empty(Directory.GetFiles(d.Folder))
            d.Form.chkCreateEmptyExportFile.Checked = True
            Assert.StartsWith("Exported 0 record(s)", d.Press(d.Form.btnExecute).Single())
            ' With the box checked, one file is written, and it holds no bytes at all.
            Assert.Equal(0L, New FileInfo(Directory.GetFiles(d.Folder).Single()).Length)
        End Using
    End Sub

    <Fact>
    Public Sub ProxyUrl_DropsImpliedDefaultCredentialsOffLocalhostOnly()
        ' The proxy starts at the settings' address, http://localhost:8095/VelriZo.asmx.
        Dim ws As New VelriZo
        ' The proxy starts with UseDefaultCredentials True at its settings address.
        Assert.True(ws.UseDefaultCredentials)
        ws.Url = "http://LOCALHOST:1024/VelriZo.asmx"
        ' The host name is matched regardless of case, and at port 1024 the flag stays True.
        Assert.True(ws.UseDefaultCredentials)
        ws.Url = "http://localhost:80/VelriZo.asmx"
        ' At port 80 on localhost, the flag is cleared.
        Assert.False(ws.UseDefaultCredentials)
        ' Here the flag is set explicitly rather than implied by the starting address, and a
        ' change of Url then leaves it True.
        ws = New VelriZo With {.UseDefaultCredentials = True}
        ws.Url = "http://export.example/VelriZo.asmx"
        Assert.True(ws.UseDefaultCredentials)
    End Sub

End Class
