Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class ZZDebug
    <Fact>
    Public Sub Dbg()
        Dim s As frmContactSearch = CType(ClientSession.RunFunction("Directory.Contacts.Search"), frmContactSearch)
        ClientSession.OnUI(Sub() s.txtCode.Text = "AC")
        DirectoryTests.Click(s.lnkFind)
        Dim r = ClientSession.OnUI(Function() s.Text & " country=[" & s.tfcouCountry.Value & "] phone=[" & s.tfphoPhone.Text & "] sub=" & s.optSearchInSubscriber.Checked & " items=" & s.tflvwContacts.Items.Count & " msgs=" & String.Join("|", ClientSession.Messages))
        Dim c = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IContacts)), BridaLin.IContacts)
        For Each a In {False, True}
            For Each b In {False, True}
                r &= " [" & a & b & "]=" & c.FindContacts(basMain.pRequestSettings, 1, 1, "AC", "", "", "", "", "", "", "", "", 0, False, False, False, False, False, False, True, 0, 0, 0, "", a, b, "").Tables(0).Rows.Count
            Next
        Next
        r &= ClientSession.OnUI(Function() " states=" & String.Join(",", {s.chkIsShipper, s.chkIsConsignee, s.chkIsBillTo, s.chkIsAgent, s.chkIsAirline, s.chkIsBillAs}.Select(Function(x) x.CheckState.ToString)) & " grp=" & If(s.cboContactGroup.SelectedItem Is Nothing, "none", CType(s.cboContactGroup.SelectedItem, basStringUtils.ComboItem).ID.ToString) & " active=" & s.chkActiveOnly.Checked & " exp=" & s.chkIsExpedited.Checked & " code=[" & s.txtCode.Text & "] name=[" & s.txtName.Text & "] bill=[" & s.txtBillToParentContactCode.Text & "] mc=[" & s.txtMCNumber.Text & "]")
        IO.File.WriteAllText("/tmp/areaD/dbg.txt", r)
    End Sub
End Class
