' A form that tests a web service through the VelriZo proxy, either exporting records to a text
' file or importing a chosen file. The Execute button sends the export or import, synchronously or
' asynchronously, after ValidateData has checked the form's fields. For asynchronous calls, a
' two-element array holding the proxy and the start time is passed as the call's state. The
' completion callbacks move onto the form's thread, then read back the proxy from element 0 and
' the start time from element 1 to finish the call and report elapsed seconds. The mode radio
' buttons enable the controls each mode uses.
Imports System
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports SolsaRia.VelriZo1
Imports System.IO
Imports System.Web.Services.Protocols

Public Class frmWSTester

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs one export and sets the wait cursor, which every exit path resets. The synchronous path
    ''' writes the result file and reports here, while the asynchronous path leaves that work to
    ''' AsyncExportComplete.
    ''' </summary>
    Private Sub CallExport(ByVal blnCallAsync As Boolean)
        Try
            Dim blnDoExport As Boolean
            Dim intExportedRecordCount As Integer
            Dim intQueryID As Integer
            Dim intExportedRecordLimit As Integer
            Dim args() As Object
            Dim strErrorDetails() As String
            Dim ayContent As Byte()
            Dim tClientCertificate As X509Certificate
            Dim dtStart As DateTime
            Dim fs As FileStream

            Me.Cursor = Cursors.WaitCursor
            Dim objTestWS As New VelriZo()
            ' The state array for the asynchronous callback: slot 0 is the proxy, slot 1 the start
            ' time. AsyncExportComplete casts slot 0 back and subtracts slot 1 from Now, so the
            ' order must not change. The time is taken before validation and certificate loading,
            ' so asynchronous timings include that work.
            ReDim args(1)
            args(0) = objTestWS
            args(1) = Now

            ' Passing True selects the export checks and fills intQueryID and
            ' intExportedRecordLimit through ByRef, with blank values coming back as 0.
            If Not (ValidateData(True, intQueryID, intExportedRecordLimit)) Then
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' The proxy timeout is in milliseconds, so 3600000 allows one hour for a large export.
            objTestWS.Timeout = 3600000
            objTestWS.Url = txtWSURL.Text

            If (chkCertificate.Checked) Then
                ' ValidateData has already confirmed that this file exists when the box is
                ' checked. A file that cannot be parsed as a certificate throws, which the outer
                ' Catch reports.
                tClientCertificate = X509Certificate.CreateFromCertFile(txtCertFilename.Text)
                objTestWS.ClientCertificates.Add(tClientCertificate)
            End If

            If (blnCallAsync) Then
                ' The method returns at once and the wait cursor stays until AsyncExportComplete
                ' resets it. The elapsed time is measured from args(1). A GALRAFEN list goes to
                ' Export_App, as below; EndExport reads either reply, since both have one layout.
                If TxtGALRAFEN.Text <> "" Then
                    objTestWS.BeginExport_App(txtUsername.Text, txtPassword.Text, txtClientAbbr.Text, CInt(txtInterfaceID.Text), _
                        CInt(txtPackageID.Text), chkColumnHeaders.Checked, chkExcludeExported.Checked, chkCreateEmptyExportFile.Checked, _
                        TxtGALRAFEN.Text, intExportedRecordLimit, chkMarkExported.Checked, ChkInprogress.Checked, New AsyncCallback(AddressOf AsyncExportComplete), args)
                Else
                    objTestWS.BeginExport(txtUsername.Text, txtPassword.Text, txtClientAbbr.Text, CInt(txtInterfaceID.Text), _
                        CInt(txtPackageID.Text), chkColumnHeaders.Checked, chkExcludeExported.Checked, chkCreateEmptyExportFile.Checked, _
                        intQueryID, intExportedRecordLimit, chkMarkExported.Checked, ChkInprogress.Checked, New AsyncCallback(AddressOf AsyncExportComplete), args)
                End If
            Else
                dtStart = Now
                ' A non-empty GALRAFEN list switches to Export_App, which takes that text in place
                ' of the query ID. The query ID is then not sent.
                If TxtGALRAFEN.Text <> "" Then
                    blnDoExport = objTestWS.Export_App(txtUsername.Text, txtPassword.Text, txtClientAbbr.Text, CInt(txtInterfaceID.Text), CInt(txtPackageID.Text), _
                                chkColumnHeaders.Checked, chkExcludeExported.Checked, chkCreateEmptyExportFile.Checked, TxtGALRAFEN.Text, _
                                intExportedRecordLimit, chkMarkExported.Checked, ChkInprogress.Checked, intExportedRecordCount, ayContent, strErrorDetails)

                Else
                    blnDoExport = objTestWS.Export(txtUsername.Text, txtPassword.Text, txtClientAbbr.Text, CInt(txtInterfaceID.Text), CInt(txtPackageID.Text), _
                                    chkColumnHeaders.Checked, chkExcludeExported.Checked, chkCreateEmptyExportFile.Checked, _
                                    intQueryID, intExportedRecordLimit, chkMarkExported.Checked, ChkInprogress.Checked, intExportedRecordCount, ayContent, strErrorDetails)

                End If
                If (blnDoExport) Then
                    Me.Cursor = Cursors.Arrow
                    ' A file is written when there are records, or when the user asked for an
                    ' empty export file. Or evaluates both sides, which is harmless here.
                    If chkCreateEmptyExportFile.Checked Or intExportedRecordCount > 0 Then
                        ' The name is the chosen folder plus "expData", then month_day_year and a
                        ' 12-hour time with hundredths of a second and an AM/PM marker. CreateNew
                        ' throws if that exact name already exists, and the outer Catch shows that
                        ' exception.
                        fs = New FileStream(txtFilename.Text + "\expData " + Format(Now, "MM_dd_yyyy hh_mm_ss.ff tt") + ".txt", FileMode.CreateNew)
                        fs.Write(ayContent, 0, ayContent.Length)
                        fs.Close()

                        ' The elapsed time runs from just before the service call to now, so it
                        ' includes the file write. For example, 2.5 seconds between dtStart and
                        ' the message shows "Time taken : 2.5 seconds".
                        MsgBox("Exported " & intExportedRecordCount & " record(s)" & vbCrLf & _
                                "Time taken : " & Now.Subtract(dtStart).TotalSeconds & " seconds")
                    Else
                        MsgBox("No records were exported" & vbCrLf & _
                                "Time taken : " & Now.Subtract(dtStart).TotalSeconds & " seconds")
                    End If

                Else
                    Me.Cursor = Cursors.Arrow
                    ' On failure the service's error strings go to the errors dialog, with the
                    ' elapsed time as its header.
                    ShowErrors("Time taken : " & Now.Subtract(dtStart).TotalSeconds & " seconds", strErrorDetails)
                End If

            End If
        Catch excError As Exception
            ' Any exception from validation, certificate loading, the service call or the file
            ' write ends here. The cursor is restored first because the wait cursor is still set.
            Me.Cursor = Cursors.Arrow
            MsgBox(excError.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a message for the first problem found in each group and returns False. It returns True
    ''' only when every check passes. blnExport chooses between export rules (an existing folder, a
    ''' numeric GALRAFEN list, query ID and limit) and import rules (an existing file).
    ''' </summary>
    Private Function ValidateData(ByVal blnExport As Boolean, ByRef intQueryID As Integer, ByRef intExpRecLimit As Integer) As Boolean
        Dim blnValue As Boolean
        Dim strIDs() As String
        Dim strID As String

        ' The checks are combined with Or rather than returning early, so all seven run. If both
        ' the URL and the user name are empty, two messages appear and focus ends on the user name
        ' box, the last one to fail.
        blnValue = Not (ValidateRequired(txtWSURL, "Web Service URL"))
        blnValue = blnValue Or Not (ValidateRequired(txtClientAbbr, "Client Abbreviation"))
        blnValue = blnValue Or ValidatePositiveNumericValue(txtPackageID, "Package ID", True) < 0
        blnValue = blnValue Or ValidatePositiveNumericValue(txtInterfaceID, "Interface ID", True) < 0
        blnValue = blnValue Or Not (ValidateRequired(txtUsername, "User Name"))
        blnValue = blnValue Or Not (ValidateRequired(txtPassword, "Password"))
        blnValue = blnValue Or Not (ValidateRequired(txtFilename, "File Information"))

        If blnValue Then
            Return False
        End If

        If blnExport Then
            ' In export mode txtFilename holds a folder, which must already exist because the
            ' export file is created inside it.
            If Not Directory.Exists(txtFilename.Text) Then
                MsgBox("Specified folder for export file does not exist")
                Return False
            End If
            If TxtGALRAFEN.Text <> "" Then
                ' Every comma-separated piece must pass IsNumeric. "1,2,3" and "1, 2" pass, but
                ' "1,,2" fails because the empty middle piece is not numeric.
                strIDs = Split(TxtGALRAFEN.Text, ",")
                If strIDs.Length > 0 Then
                    For Each strID In strIDs
                        If Not (IsNumeric(strID)) Then
                            MsgBox("Invalid GALRAFEN's")
                            Return False
                        End If
                    Next
                Else
                    Return False
                End If
            End If
        Else
            ' In import mode txtFilename holds the file to upload, which CallImport opens with
            ' FileMode.Open.
            If Not File.Exists(txtFilename.Text) Then
                MsgBox("Specified import file does not exist")
                Return False
            End If
        End If

        If chkCertificate.Checked Then
            ' The certificate path is required and must exist only when the certificate box is
            ' checked.
            If Not (ValidateRequired(txtCertFilename, "ID")) Then
                Return False
            End If

            If Not File.Exists(txtCertFilename.Text) Then
                MsgBox("Specified certification file does not exist")
                Return False
            End If
        End If

        If blnExport Then
            ' Both fields are optional here, so blank text gives 0. Only a negative number gives
            ' -1, which fails the test below.
            intQueryID = ValidatePositiveNumericValue(txtQueryID, "Query ID", False)
            intExpRecLimit = ValidatePositiveNumericValue(txtExpRecLimit, "Export Record Limit", False)

            If intQueryID < 0 Or intExpRecLimit < 0 Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Only empty text fails; text of spaces passes. On failure the message names the field and
    ''' focus moves to the box.
    ''' </summary>
    Private Function ValidateRequired(ByRef objControl As TextBox, ByVal strValueName As String) As Boolean
        If objControl.Text = "" Then
            MsgBox("Please specify a value for " & strValueName)
            objControl.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the field's value, or -1 after showing a message. Tracing: when required, "" gives
    ''' -1 with a "Please specify" message, "abc" keeps the starting -1 and gives "Invalid", and "5"
    ''' gives 5. When optional, "" gives 0, and "-3" gives -1 with "Invalid".
    ''' </summary>
    Private Function ValidatePositiveNumericValue(ByRef objControl As TextBox, ByVal strValueName As String, ByVal blnRequired As Boolean) As Integer
        Dim intValue As Integer = -1
        If blnRequired Then
            If Not (ValidateRequired(objControl, strValueName)) Then
                Return (-1)
            End If
        Else
            intValue = 0
        End If
        If IsNumeric(objControl.Text) Then
            intValue = CInt(objControl.Text)
        End If
        If intValue < 0 Then
            MsgBox("Invalid " & strValueName)
            objControl.Focus()
            Return (-1)
        End If
        Return intValue
    End Function

    ''' <summary>
    ''' Opens the errors dialog modally over this form, with the header text and the error strings
    ''' appended one after another with no separator added.
    ''' </summary>
    Private Sub ShowErrors(ByVal strHeaderText As String, ByRef strErrors() As String)
        Dim frmResults As New frmErrors
        Dim strMsg As String

        frmResults.lblHeader.Text = strHeaderText

        For Each strMsg In strErrors
            frmResults.txtDetails.Text &= strMsg
        Next

        frmResults.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Callback for BeginExport, receiving the state array built in CallExport through
    ''' ar.AsyncState.
    ''' </summary>
    Public Sub AsyncExportComplete(ByVal ar As IAsyncResult)
        ' The proxy calls back on a pool thread, so the rest runs on the form's own thread.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New AsyncCallback(AddressOf AsyncExportComplete), ar)
            Exit Sub
        End If
        Try
            Dim objTestWS As VelriZo
            Dim blnRetVal As Boolean
            Dim intExportedCount As Integer
            Dim ayContent As Byte()
            Dim strErrors() As String
            Dim fs As FileStream

            Me.Cursor = Cursors.WaitCursor

            objTestWS = DirectCast(ar.AsyncState(0), VelriZo)
            ' EndExport completes the call started in CallExport and fills the record count, the
            ' file bytes and the error strings through ByRef. Service or transport failures
            ' surface here as exceptions.
            blnRetVal = objTestWS.EndExport(ar, intExportedCount, ayContent, strErrors)
            If blnRetVal Then
                ' Unlike the synchronous path, this writes the file whenever the call succeeds,
                ' whatever the record count. The name follows the same pattern, so a name clash
                ' throws into the Catch below.
                fs = New FileStream(txtFilename.Text + "\expData " + Format(Now, "MM_dd_yyyy hh_mm_ss.ff tt") + ".txt", FileMode.CreateNew)
                fs.Write(ayContent, 0, ayContent.Length)
                fs.Close()
                Me.Cursor = Cursors.Arrow
                MsgBox("Exported " & intExportedCount & " record(s)" & vbCrLf & "Time taken : " & Now.Subtract(ar.AsyncState(1)).TotalSeconds & " seconds")
            Else
                Me.Cursor = Cursors.Arrow
                ShowErrors("Time taken : " & Now.Subtract(ar.AsyncState(1)).TotalSeconds & " seconds", strErrors)
            End If

        Catch excError As Exception
            Me.Cursor = Cursors.Arrow
            MsgBox(excError.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Runs one import. The file is read into memory and sent whole, and results are shown through
    ''' ShowImportResults either directly or from AsyncImportComplete.
    ''' </summary>
    Private Sub CallImport(ByVal blnAsyncCall As Boolean)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim intTotal As Integer
            Dim intValid As Integer
            Dim intInvalid As Integer
            Dim objTestWS As New VelriZo()
            Dim strErrDetails() As String
            ' The two zeros only fill the ByRef slots, and export-only values are not read when
            ' blnExport is False.
            If Not (ValidateData(False, 0, 0)) Then
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            Dim ImportContent() As Byte
            Dim tClientCertificate As X509Certificate
            Dim args() As Object
            Dim intBusRulesType As Byte

            objTestWS.Url = txtWSURL.Text
            If chkCertificate.Checked Then
                tClientCertificate = X509Certificate.CreateFromCertFile(txtCertFilename.Text)
                objTestWS.ClientCertificates.Add(tClientCertificate)
            End If
            ' Opened after the certificate, so a certificate that fails to load leaves no file open.
            Dim fs As New FileStream(txtFilename.Text, FileMode.Open)

            ' The array gets fs.Length bytes, since ReDim takes the upper bound; an empty file
            ' gives a zero-length array. A file longer than Integer.MaxValue makes CInt throw an
            ' OverflowException, which the outer Catch reports.
            ReDim ImportContent(CInt(fs.Length - 1))
            fs.Read(ImportContent, 0, CInt(fs.Length))
            fs.Close()
            ReDim args(1)
            args(0) = objTestWS
            ' Unlike export, the start time here is taken after the file read, so asynchronous
            ' import timings exclude reading the file.
            args(1) = Now

            ' The rules setting is sent as 0, 1 or 2. The third radio button is the fallback when
            ' neither of the first two is checked.
            If rbtnNoBusRules.Checked Then
                intBusRulesType = 0
            ElseIf rbtnBusRulesNoEmails.Checked Then
                intBusRulesType = 1
            Else
                intBusRulesType = 2
            End If

            If blnAsyncCall Then
                ' Returns immediately and leaves the wait cursor set. AsyncImportComplete takes
                ' the proxy and start time back from args and resets the cursor through
                ' ShowImportResults.
                objTestWS.BeginImport(ImportContent, txtUsername.Text, txtPassword.Text, txtClientAbbr.Text, CInt(txtInterfaceID.Text), _
                        CInt(txtPackageID.Text), chkColumnHeaders.Checked, chkImportAsUnSubmit.Checked, intBusRulesType, _
                        New AsyncCallback(AddressOf AsyncImportComplete), args)
            Else
                Dim dtStartTime As DateTime
                ' The inner handler restores the cursor and rethrows, so the outer Catch still
                ' shows the exception text.
                Try
                    dtStartTime = Now
                    ShowImportResults(CBool(objTestWS.Import(ImportContent, txtUsername.Text, txtPassword.Text, txtClientAbbr.Text, CInt(txtInterfaceID.Text), _
                        CInt(txtPackageID.Text), chkColumnHeaders.Checked, chkImportAsUnSubmit.Checked, intBusRulesType, _
                        strErrDetails, intInvalid, intValid, intTotal)), strErrDetails, intInvalid, intValid, intTotal, dtStartTime)
                Catch excError As Exception
                    Me.Cursor = Cursors.Arrow
                    Throw excError
                End Try
            End If
        Catch excError As Exception
            Me.Cursor = Cursors.Arrow
            MsgBox(excError.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Callback for BeginImport, reading slot 0 of the state array as the proxy and slot 1 as the
    ''' start time.
    ''' </summary>
    Public Sub AsyncImportComplete(ByVal ar As IAsyncResult)
        ' The proxy calls back on a pool thread, so the rest runs on the form's own thread.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New AsyncCallback(AddressOf AsyncImportComplete), ar)
            Exit Sub
        End If
        Try
            Dim intValid As Integer
            Dim intInvalid As Integer
            Dim intTotal As Integer
            Dim objTestWS As VelriZo
            Dim strErrDetails() As String
            Me.Cursor = Cursors.WaitCursor
            objTestWS = DirectCast(ar.AsyncState(0), VelriZo)
            ' EndImport finishes the call and fills the error strings and counts through ByRef.
            ' Its Boolean result decides whether the summary or the errors dialog is shown.
            ShowImportResults(CBool(objTestWS.EndImport(ar, strErrDetails, intValid, intInvalid, intTotal)), strErrDetails, intValid, intInvalid, intTotal, CDate(ar.AsyncState(1)))
        Catch excError As Exception
            Me.Cursor = Cursors.Arrow
            MsgBox(excError.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The counts are placed into the message by position only, and elapsed seconds run from
    ''' dtStartTime to now. The cursor is reset first because both import paths leave it as the wait
    ''' cursor.
    ''' </summary>
    Private Sub ShowImportResults(ByVal blnRetVal As Boolean, ByVal strErrDetails() As String, ByVal intTotalRecs As Integer, ByVal intValidRecs As Integer, ByVal intInvalidRecs As Integer, ByVal dtStartTime As Date)
        Me.Cursor = Cursors.Arrow
        If blnRetVal Then
            MsgBox("Total Records : " & intTotalRecs & vbCrLf & "Valid Records : " & intValidRecs & vbCrLf & "Invalid Records : " & intInvalidRecs & vbCrLf & "Time taken : " & Now.Subtract(dtStartTime).TotalSeconds & " seconds")
        Else
            ShowErrors("Total Records : " & intTotalRecs & vbCrLf & "Valid Records : " & intValidRecs & vbCrLf & "Invalid Records : " & intInvalidRecs & vbCrLf & _
                vbCrLf & "Time taken : " & Now.Subtract(dtStartTime).TotalSeconds & " seconds", strErrDetails)
        End If
    End Sub
    ''' <summary>
    ''' True means export mode. Import-only controls are disabled, and the export-only controls and
    ''' the GALRAFEN box are enabled or shown.
    ''' </summary>
    Private Sub ToggleFields(ByVal bValue As Boolean)
        chkImportAsUnSubmit.Enabled = Not (bValue)
        rbtnNoBusRules.Enabled = Not (bValue)
        rbtnBusRulesNoEmails.Enabled = Not (bValue)
        rbtnBusRulesAndEmails.Enabled = Not (bValue)
        ChkInprogress.Enabled = bValue
        Label7.Visible = bValue
        TxtGALRAFEN.Visible = bValue
        txtQueryID.Enabled = bValue
        txtExpRecLimit.Enabled = bValue
        chkMarkExported.Enabled = bValue
        chkCreateEmptyExportFile.Enabled = bValue
        chkExcludeExported.Enabled = bValue

    End Sub
    ''' <summary>
    ''' The certificate path box and its browse button are usable only while the certificate option
    ''' is checked, matching ValidateData, which checks the path only in that case.
    ''' </summary>
    Private Sub chkCertificate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCertificate.CheckedChanged
        txtCertFilename.Enabled = chkCertificate.Checked
        btnBrowseCertFile.Enabled = chkCertificate.Checked
    End Sub
    ''' <summary>
    ''' Export mode picks a folder and import mode picks a file, matching what ValidateData expects
    ''' in txtFilename for each mode.
    ''' </summary>
    Private Sub btnBrowseExpImpFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseExpImpFile.Click
        If rbtnExport.Checked Then
            If (FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                txtFilename.Text = FolderBrowserDialog1.SelectedPath
            End If
        Else
            OpenFileDialog1.Title = "Choose Import data file"
            If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                txtFilename.Text = OpenFileDialog1.FileName
            End If
            ' The title is cleared so that the shared OpenFileDialog1 does not carry this title
            ' into the certificate browse.
            OpenFileDialog1.Title = ""
        End If
    End Sub
    Private Sub btnBrowseCertFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseCertFile.Click
        OpenFileDialog1.Title = "Choose client certificate file"
        OpenFileDialog1.Filter = "Certificate files (*.cer)|*.cer|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 0
        OpenFileDialog1.DefaultExt = "cer"
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txtCertFilename.Text = OpenFileDialog1.FileName
        End If
        ' The filter, index and extension are reset because the import browse uses the same dialog
        ' without setting a filter. If they were left, the import picker would show only
        ' certificate files.
        OpenFileDialog1.Title = ""
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.FilterIndex = 0
        OpenFileDialog1.DefaultExt = ""
    End Sub
    ''' <summary>
    ''' The checked mode button selects export or import, and the async box selects whether the call
    ''' returns at once and finishes in a callback.
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        If rbtnExport.Checked Then
            CallExport(chkAsync.Checked)
        Else
            CallImport(chkAsync.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Only the label is set at load. Field enabling changes only when a mode button is clicked,
    ''' through ToggleFields.
    ''' </summary>
    Private Sub frmWSTester_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If rbtnImport.Checked Then
            lblFileOrPath.Text = "Import File Name"
        End If
    End Sub

    Private Sub rbtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnImport.Click
        ' Both mode handlers pass rbtnExport.Checked, so choosing import passes False, which
        ' enables the import-only controls and hides the GALRAFEN box.
        ToggleFields(rbtnExport.Checked)
        lblFileOrPath.Text = "Import File Name"
    End Sub

    Private Sub rbtnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnExport.Click
        ToggleFields(rbtnExport.Checked)
        lblFileOrPath.Text = "Export File Path"
    End Sub
End Class
