Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' This class shares the "Client" collection with the start tests, so it never runs at the same
''' time as tests that log in or replace the session.
''' </summary>
<Collection("Client")>
Public Class ToolsTests

    ''' <summary>Answers the password dialog with the two entries and OK; True once it has closed.</summary>
    Friend Shared Function AnswerPassword(ByVal strNew As String, ByVal strConfirm As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' The cast fails if the shown form is not the password dialog, so an unexpected
                   ' dialog surfaces as an error.
                   Dim frmPassword As frmPasswd = CType(f, frmPasswd)
                   frmPassword.txtNewPassword.Text = strNew
                   frmPassword.txtConfirmPassword.Text = strConfirm
                   ' Clicked after this answer returns, so that a message box it shows is closed too.
                   frmPassword.BeginInvoke(New MethodInvoker(Sub()
                                                                 ReportTests.ClickLink(frmPassword.lnkOk)
                                                                 ' When Ok leaves the dialog without a result, Cancel
                                                                 ' is clicked so the modal dialog still closes and
                                                                 ' the test does not hang.
                                                                 If frmPassword.DialogResult = DialogResult.None Then ReportTests.ClickLink(frmPassword.lnkCancel)
                                                             End Sub))
                   Return True
               End Function
    End Function

    Private Shared Function PasswordWorks(ByVal strUserName As String, ByVal strPassword As String) As Boolean
        ' Credentials are checked straight against the server's login call, bypassing the client's
        ' login screen and Messages; exactly one returned row counts as a match.
        Return CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IConnection)), BridaLin.IConnection).Login(basMain.pRequestSettings, strUserName, strPassword).Tables(0).Rows.Count = 1
    End Function

    <Fact>
    Public Sub ChangePasswordSavesTheNewPasswordForTheNextLogin()
        ClientSession.Start()
        Try
            ClientSession.OnDialog = AnswerPassword("s3cret", "s3cret")
            ClientSession.RunFunction("File.ChangePassword")
            Assert.True(PasswordWorks("admin", "s3cret"))
            Assert.False(PasswordWorks("admin", "admin"))
        Finally
            ' The admin password is put back in Finally, so later tests that log in as admin/admin
            ' still work when an assertion above fails.
            CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ISystemUtilities)), BridaLin.ISystemUtilities).SaveSubscriberLoginPassword(basMain.pRequestSettings, basMain.pobjUser.SubscriberLoginID, "admin")
        End Try
        ' This runs only after the password has been restored, so a stray message fails the test
        ' without leaving the password changed.
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub PasswordsThatDoNotMatchAreNotSaved()
        ' ClientSession.Start is not called here, so this test runs on whatever session the
        ' collection currently holds.
        ClientSession.OnDialog = AnswerPassword("one", "two")
        ClientSession.RunFunction("File.ChangePassword")
        Assert.Equal({"The two passwords do not match."}, ClientSession.Messages)
        ' The mismatch must leave the stored password unchanged, so admin/admin still logs in.
        Assert.True(PasswordWorks("admin", "admin"))
    End Sub

    <Fact>
    Public Sub AUserToldToChangeThePasswordDoesSoAtLoginOrIsNotLoggedIn()
        ClientSession.Start()
        Try
            ' On the first attempt the password dialog that appears during login is cancelled,
            ' which must make the login fail.
            ClientSession.OnDialog = Function(f)
                                         ReportTests.ClickLink(CType(f, frmPasswd).lnkCancel)
                                         Return True
                                     End Function
            Assert.False(ClientSession.Login("newhire", "welcome"))
            ClientSession.OnDialog = AnswerPassword("mine", "mine")
            ' The joined messages serve as the failure text, so a refusal shows why the login
            ' failed.
            Assert.True(ClientSession.Login("newhire", "welcome"), String.Join(vbLf, ClientSession.Messages))
            Assert.True(PasswordWorks("newhire", "mine"))
        Finally
            ClientSession.OnDialog = Nothing
            ' The handler is cleared first so later dialogs are not answered automatically, then
            ' admin logs in again because pobjUser follows the most recent login.
            Assert.True(ClientSession.Login("admin", "admin"))
        End Try
    End Sub

    <Fact>
    Public Sub TheMileageCalculatorAddsUpTheLegsOfTheRoute()
        Dim frmMileage As frmMileageCalculator = ClientSession.RunFunction("Tools.MileageCalculator")

        ' Stop3 is left blank and three zips are entered, giving two legs. Column 6 is cumulative:
        ' it reads 183.4 after the first leg and 359.0 after the second, and 359.0 is also the
        ' total.
        Dim strResult As String = ClientSession.OnUI(Function()
                                                         frmMileage.txtStop1.Text = "60601"
                                                         frmMileage.txtStop2.Text = "46204"
                                                         frmMileage.txtStop4.Text = "43215"
                                                         ReportTests.ClickLink(frmMileage.lnkCalculate)
                                                         Dim strLegs As String = String.Join(";", frmMileage.tflvwLegs.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(6).Text))
                                                         frmMileage.Close()
                                                         Return frmMileage.lblResults.Text & " " & strLegs
                                                     End Function)
        Assert.Empty(ClientSession.Messages)
        Assert.Equal("Total Mileage: 359.0 183.4;359.0", strResult)
    End Sub

    <Fact>
    Public Sub TheMileageCalculatorOfAMetricQuoteShowsItsDistancesUnderKilometreHeaders()
        ClientSession.Start()
        ' A user whose default unit is metric makes metric quotes.
        basMain.pobjUser.DefaultSystemOfMeasurement = "Metric"
        Dim frmQuote As frmQuote = CType(ClientSession.RunFunction("Manage.Quotes.New"), frmQuote)
        Dim strShown As String = ""
        Try
            ClientSession.OnDialog = Function(f)
                                         Dim frmMileage As frmMileageCalculator = CType(f, frmMileageCalculator)
                                         ' The label and both column headers are read while the
                                         ' dialog is open, then Cancel closes it without handing a
                                         ' result back to the quote.
                                         strShown = frmMileage.lblResults.Text & "|" & frmMileage.tflvwLegs.Columns(2).Text & "|" & frmMileage.tflvwLegs.Columns(6).Text
                                         ReportTests.ClickLink(frmMileage.lnkCancel)
                                         Return True
                                     End Function
            ClientSession.OnUI(Sub()
                                   frmQuote.txtShipperZip.Text = "60601"
                                   frmQuote.txtConsigneeZip.Text = "46204"
                                   ReportTests.ClickLink(frmQuote.lnkCalculateMileage)
                               End Sub)
        Finally
            ' The user's unit is set back to English and Modified is cleared, so Close treats the
            ' quote as unchanged and later tests see the default unit.
            basMain.pobjUser.DefaultSystemOfMeasurement = "English"
            ClientSession.OnUI(Sub()
                                   frmQuote.Modified = False
                                   frmQuote.Close()
                               End Sub)
        End Try
        Assert.Empty(ClientSession.Messages)
        ' The same 60601 to 46204 pair gave 183.4 miles above, and 183.4 × 1.609344 ≈ 295.15,
        ' shown as 295.2 km.
        Assert.Equal("Total Distance (km): 295.2|Distance (Km)|Trip Distance (Km)", strShown)
    End Sub

    <Fact>
    Public Sub TheMileageCalculatorWantsTwoZips()
        ' Only one zip is entered, in Stop3, so the calculation must be refused with a single
        ' message.
        Dim frmMileage As frmMileageCalculator = ClientSession.RunFunction("Tools.MileageCalculator")

        ClientSession.OnUI(Sub()
                               frmMileage.txtStop3.Text = "60601"
                               ReportTests.ClickLink(frmMileage.lnkCalculate)
                               frmMileage.Close()
                           End Sub)
        Assert.Equal({"You must enter at least two zip codes for mileage calculation."}, ClientSession.Messages)
    End Sub

    ''' <summary>Answers an input box with the text and OK.</summary>
    Private Shared Function AnswerInputBox(ByVal strText As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' The list is walked breadth-first while it grows: each control's children are
                   ' appended, and the loop ends when the index reaches the current count. The
                   ' form itself is included.
                   Dim objControls As New List(Of Control) From {f}
                   For intAt As Integer = 0 To Integer.MaxValue
                       If intAt >= objControls.Count Then Exit For
                       objControls.AddRange(objControls(intAt).Controls.Cast(Of Control))
                   Next
                   objControls.OfType(Of TextBox).First.Text = strText
                   ' The OK click is queued with BeginInvoke so it runs after this handler
                   ' returns; the "&" is stripped because a button caption may carry a mnemonic.
                   f.BeginInvoke(New MethodInvoker(Sub() objControls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()))
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub ContactMappingSavesTheContactOfAnImportedAddress()
        Dim frmMapping As frmSystemIntegrationContactMapping = ClientSession.RunFunction("Tools.SystemIntegration.ContactMapping")
        Dim strCodes As String = ClientSession.OnUI(Function()
                                                        ' The grid is bound through a DataView, so the edit
                                                        ' is made on its underlying table; setting ContactID
                                                        ' to 7 maps the first row, ACME01.
                                                        Dim objRows As DataTable = CType(frmMapping.grdMapping.DataSource, DataView).Table
                                                        objRows.Rows(0)("ContactID") = 7
                                                        Return String.Join(",", objRows.Rows.Cast(Of DataRow).Select(Function(r) r("Code")))
                                                    End Function)
        Assert.Equal("ACME01,BLUE02", strCodes)

        ' Saving prompts with an input box, which is answered with "Orders" and OK.
        ClientSession.OnDialog = AnswerInputBox("Orders")
        ClientSession.RunFunction("File.Save")
        Dim strLeft As String = ClientSession.OnUI(Function() String.Join(",", CType(frmMapping.grdMapping.DataSource, DataView).Table.Rows.Cast(Of DataRow).Select(Function(r) r("Code"))))
        ' After the save the grid no longer lists the mapped ACME01; unchecking
        ' chkOnlyShowUnmapped below shows both rows again.
        Assert.Equal("BLUE02", strLeft)
        Dim strSaved As String = ClientSession.OnUI(Function()
                                                        frmMapping.chkOnlyShowUnmapped.Checked = False
                                                        Dim strRows As String = String.Join(",", CType(frmMapping.grdMapping.DataSource, DataView).Table.Rows.Cast(Of DataRow).Select(Function(r) r("Code") & "=" & r("ContactID")))
                                                        frmMapping.Close()
                                                        Return strRows
                                                    End Function)
        ' ACME01 keeps the saved contact 7, while the unmapped BLUE02 reads 0.
        Assert.Equal("ACME01=7,BLUE02=0", strSaved)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>A control's controls, theirs and so on.</summary>
    Private Shared Function Descendants(ByVal ctl As Control) As IEnumerable(Of Control)
        ' Recursion yields each child followed by all of that child's descendants, depth-first;
        ' the starting control itself is left out.
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    <Fact>
    Public Sub ImportDataWantsAnImportPickedBeforeAFileAndRecordsTheUploadedFileInTheImportHistory()
        ' The process ID in the file name keeps concurrent test runs from sharing the temp file,
        ' which holds one pipe-delimited line.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "orders-" & Process.GetCurrentProcess.Id & ".txt")
        IO.File.WriteAllText(strFile, "ACME01|Acme Supply|ORD-7001" & vbCrLf)
        Dim frmImport As frmImportData = ClientSession.RunFunction("Tools.SystemIntegration.ImportData")
        ' Browse is clicked with no import type selected and Upload with no file chosen, producing
        ' the first two messages checked at the end; column 2 of the list gives the import type
        ' names.
        Dim strImports As String = ClientSession.OnUI(Function()
                                                          frmImport.btnBrowse.PerformClick()
                                                          frmImport.tflvwImportData.Items(0).Selected = True
                                                          frmImport.btnUpload.PerformClick()
                                                          Return String.Join(",", frmImport.tflvwImportData.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
                                                      End Function)
        ' The file dialog, answered as a user does: the file's path typed into its name box, then Open.
        ClientSession.OnDialog = Function(dlg)
                                     ' The file name box is taken to be the first combo box whose
                                     ' exact type is ComboBox (GetType Is skips derived types) and
                                     ' whose style is DropDown.
                                     Descendants(dlg).OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                                     Descendants(dlg).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                     Return True
                                 End Function
        Dim strChosen As String = ClientSession.OnUI(Function()
                                                         frmImport.tflvwImportData.Items(0).Selected = True
                                                         frmImport.btnBrowse.PerformClick()
                                                         ' With an import type now selected, Browse opens the
                                                         ' file dialog that the handler above answers, and
                                                         ' the chosen path lands in txtUploadFile.
                                                         Return frmImport.txtUploadFile.Text
                                                     End Function)
        ClientSession.OnUI(Sub()
                               frmImport.btnUpload.PerformClick()
                               frmImport.Close()
                           End Sub)
        ' Single picks the history row whose location is this temp path, so the lookup throws if
        ' the upload recorded no row or more than one.
        Dim objHistory As DataRow = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ISystemIntegration)), BridaLin.ISystemIntegration).GetDataImportHistory(basMain.pRequestSettings, 1, 1, 0, False, "admin").Tables(0).Select().Single(Function(r) r("DataImportFileLocation").ToString = strFile)
        IO.File.Delete(strFile)

        Assert.Equal("Customer order file,Carrier status file", strImports)
        Assert.Equal(strFile, strChosen)
        Assert.Equal("1|" & IO.Path.GetFileName(strFile) & "|Uploaded|admin", objHistory("DataImportID") & "|" & objHistory("DataImportFileName") & "|" & objHistory("DataImportStatus") & "|" & objHistory("CreatedBy"))
        ' The third message carries the history row's ID, so its expected text is built from the
        ' row read back from the server.
        Assert.Equal({"You must pick a data import type to upload a file", "You must pick a data import type and a file to upload", "Customer order file uploaded (import " & objHistory("DataImportHistoryID") & ")."}, ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub SearchPaymentsFindsAPaymentByItsCheckNumber()
        ClientSession.Start()
        Dim intToday As Integer = basMain.ConvertDateToInteger(Today)
        ' A payment with check number 10077 for 250 is saved directly on the server, with today's
        ' date converted to the integer form the service takes.
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices).SaveAPTransaction(basMain.pRequestSettings, 1, 1, 0, 0, intToday, "Check", "10077", "", intToday, 250D, 0, 0, 0, "admin")
        Dim frmSearch As frmAPTransactionSearch = ClientSession.RunFunction("Manage.Payables.SearchPayments")

        Dim strFound As String = ClientSession.OnUI(Function()
                                                        frmSearch.txtPaymentNumberFrom.Text = "10077"
                                                        ' From and To are both 10077, so the search range
                                                        ' covers that single number.
                                                        frmSearch.txtPaymentNumberTo.Text = "10077"
                                                        ReportTests.ClickLink(frmSearch.lnkSearch)
                                                        Dim strRows As String = String.Join(",", frmSearch.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(4).Text))
                                                        frmSearch.Close()
                                                        Return strRows
                                                    End Function)
        Assert.Empty(ClientSession.Messages)
        ' FormatCurrency uses the current culture, so the expected amount is formatted the way the
        ' list is expected to show 250.
        Assert.Equal("10077 " & FormatCurrency(250), strFound)
    End Sub

End Class
