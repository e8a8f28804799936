' Edits one pickup or delivery stop row inside a load's dataset. SetLoadStop must be called first:
' it binds the row to mobjDRStop and fills the controls, and every other member then reads or
' writes that same row. The contact links open a contact picker and set mstrContactPersonType just
' before it opens, so the write-only ContactPersonID property knows whether to fill the stop
' columns or the carrier columns. OK copies the controls back into the row and may also move PRO
' dates on open invoices. Option Compare Text makes the string tests here case-insensitive, so "p"
' matches "P".
Option Compare Text

Imports BridaLin.ClientObjects

Public Class frmLoadStopSchedule
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' The LoadStops row found by key in SetLoadStop. Values are assigned straight into this row,
    ''' so edits land in the load's own dataset rather than in a copy held by the form.
    ''' </summary>
    Private mobjDRStop As DataRow
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    ''' <summary>
    ''' "P" marks a pickup, and any other value is treated as a delivery by the headers and
    ''' messages.
    ''' </summary>
    Private mstrPickupOrDropoff As String
    ''' <summary>
    ''' A value of 0 means no stop contact is known, and the stop link then refuses to open the
    ''' picker. The carrier ID below follows the same rule.
    ''' </summary>
    Private mintStopContactID As Integer
    ''' <summary>
    ''' Either "Stop" or "Agent", set by a link handler right before the picker opens.
    ''' ContactPersonID writes nothing to the row for any other value.
    ''' </summary>
    Private mstrContactPersonType As String
    Private mintAgentContactID As Integer

#Region " Windows Form Designer generated code "


#Region "Methods"
	Private Sub InitializeForm()
        MyBase.TFInitializeForm()
    End Sub
    ''' <summary>
    ''' Rows.Find searches on the LoadStops primary key. If no row matches, mobjDRStop is Nothing,
    ''' the first .Item call throws, and the error is shown; Finally still clears Modified and
    ''' refreshes the UI. Because of that reset, loading does not count as a user edit.
    ''' </summary>
    Public Sub SetLoadStop(ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadStopScreenID As Integer)

        Dim strRowReadOnlyStatus As String

        Try
            Populating = True

            mobjLoad = objLoad

            mobjDRStop = objLoad.LoadDataSet.Tables("LoadStops").Rows.Find(intLoadStopScreenID)

            With mobjDRStop
                mstrPickupOrDropoff = Nz(.Item("PickupOrDropoff"))

                ' Both contact IDs are stored here because the link handlers check them later to
                ' decide whether a picker may open.
                mintStopContactID = Nz(.Item("StopContactID"), 0)

                DisplayStopContactPersonInfo()

                mintAgentContactID = Nz(mobjDRStop.Item("AgentContactID"), 0)
                DisplayAgentContactPersonInfo()

                timStopOpenTime.Value = Nz(.Item("StopOpenTimeTime"))
                timStopCloseTime.Value = Nz(.Item("StopCloseTimeTime"))

                ' Unlike its neighbours, this value is not passed through Nz, so a null date
                ' raises a cast error that the Catch below reports.
                datPickupOrDropoffDate.IntValue = .Item("PickupOrDropoffDateTimeBeginInt")
                timPickupOrDropoffTimeBegin.Value = Nz(.Item("PickupOrDropoffDateTimeBeginTime"))
                timPickupOrDropoffTimeEnd.Value = Nz(.Item("PickupOrDropoffDateTimeEndTime"))

                chkPickupOrDropoffIsScheduled.Checked = Nz(.Item("PickupOrDropoffIsScheduled"), False)
                chkBOLOrNotificationSent.Checked = Nz(.Item("BOLOrNotificationSent"), False)

                txtSpecialInstructions.Text = Nz(.Item("Comments"))
                txtAppointmentNumber.Text = Nz(.Item("AppointmentNumber"))

                'New 1/16/2014
                strRowReadOnlyStatus = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, mobjDRStop("LoadStopScreenID"), "LoadStop", pobjUser.UserInfo)

                ' Any non-empty status text is shown to the user and puts the form into read-only
                ' mode.
                If strRowReadOnlyStatus <> "" Then
                    MsgBox(strRowReadOnlyStatus, MsgBoxStyle.Information, pstrMsgBoxTitle)
                    Me.IsReadOnly = True
                End If
                'NEW END - 1/16/2014


                If Not Me.IsReadOnly Then
                    Me.IsReadOnly = (clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, mobjDRStop("LoadStopScreenID"), "LoadStop", pobjUser.UserInfo) <> "")
                End If

                ' The title and labels are set only after IsReadOnly is final, so the " (Read
                ' Only)" suffix matches the mode.
                If .Item("PickupOrDropoff") = "P" Then
                    Me.Text = "Edit/Schedule Pickup" & IIf(Me.IsReadOnly, " (Read Only)", "")
                    lblContactHeader.Text = "Shipper Contact Information"
                    lblSchedulingHeader.Text = "Pickup Scheduling Information"
                    chkPickupOrDropoffIsScheduled.Text = "Pickup Scheduled?"
                    chkBOLOrNotificationSent.Text = "BOL sent to pickup location?"
                Else
                    Me.Text = "Edit/Schedule Delivery" & IIf(Me.IsReadOnly, " (Read Only)", "")
                    lblContactHeader.Text = "Consignee Contact Information"
                    lblSchedulingHeader.Text = "Delivery Scheduling Information"
                    chkPickupOrDropoffIsScheduled.Text = "Delivery Scheduled?"
                    chkBOLOrNotificationSent.Text = "Notification sent to destination?"
                End If

                ' The carrier header names the agent only when AgentContactName is non-empty, for
                ' example "Carrier Contact Information (name)".
                If Nz(.Item("AgentContactName")) = "" Then
                    lblCarrierContactHeader.Text = "Carrier Contact Information"
                Else
                    lblCarrierContactHeader.Text = "Carrier Contact Information (" & mobjDRStop.Item("AgentContactName").ToString & ")"
                End If

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            Populating = False
            Modified = False
            UpdateUI()

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Receives a contact person ID from the picker and copies that person's details into the row.
    ''' With 0 or no matching record, only the name is written (as empty). The phone, fax and email
    ''' columns are written only when non-empty, so the old values survive. For example, choosing a
    ''' person with no fax keeps the previous fax number.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer

        Set(ByVal Value As Integer)

            Dim objData As DataTable = Nothing

            Dim strContactPersonName As String = ""
            Dim strContactPersonPhone As String = ""
            Dim strContactPersonFax As String = ""
            Dim strContactPersonEmail As String = ""

            Try

                If Value = 0 Then

                    strContactPersonName = ""

                Else

                    ' Gets the contact person through the remoting helper's IContacts service,
                    ' scoped to the user's company and subscriber, and reads the first table.
                    objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

                    If objData.Rows.Count = 0 Then
                        strContactPersonName = ""
                        strContactPersonPhone = ""
                        strContactPersonFax = ""
                        strContactPersonEmail = ""
                    Else
                        strContactPersonName = Trim(Nz(objData.Rows(0).Item("ContactPersonName")))
                        strContactPersonPhone = Trim(Nz(objData.Rows(0).Item("ContactPersonPhone")))
                        strContactPersonFax = Trim(Nz(objData.Rows(0).Item("ContactPersonFax")))
                        strContactPersonEmail = Trim(Nz(objData.Rows(0).Item("ContactPersonEmail")))
                    End If

                End If

                ' The row is changed right away, before OK is pressed. Cancel does not reverse it.
                If mstrContactPersonType = "Stop" Then

                    mobjDRStop.Item("StopContactPersonName") = strContactPersonName

                    If strContactPersonPhone <> "" Then mobjDRStop.Item("StopContactPersonPhone") = strContactPersonPhone
                    If strContactPersonFax <> "" Then mobjDRStop.Item("StopContactPersonFax") = strContactPersonFax
                    If strContactPersonEmail <> "" Then mobjDRStop.Item("StopContactPersonEmail") = strContactPersonEmail

                    DisplayStopContactPersonInfo()

                ElseIf mstrContactPersonType = "Agent" Then

                    mobjDRStop.Item("AgentContactPersonName") = strContactPersonName

                    If strContactPersonPhone <> "" Then mobjDRStop.Item("AgentContactPersonPhone") = strContactPersonPhone
                    If strContactPersonFax <> "" Then mobjDRStop.Item("AgentContactPersonFax") = strContactPersonFax
                    If strContactPersonEmail <> "" Then mobjDRStop.Item("AgentContactPersonEmail") = strContactPersonEmail

                    DisplayAgentContactPersonInfo()
                End If

                ' Set even when mstrContactPersonType matched neither branch and nothing was
                ' written.
                Modified = True

            Catch ex As Exception

                ShowErrorMsg(ex, False)

            Finally

                ' Runs whether or not the lookup succeeded. objData stays Nothing when Value was 0
                ' or the call threw before assignment.
                If Not objData Is Nothing Then
                    objData.Dispose()
                End If
                objData = Nothing

                UpdateUI()

            End Try

        End Set

    End Property
    ''' <summary>
    ''' Fills the stop contact controls from the row. The phone and fax controls also get
    ''' StopCountry, which is passed to their SetValue calls alongside the number.
    ''' </summary>
    Private Sub DisplayStopContactPersonInfo()

        Try

            txtStopContactPersonName.Text = Nz(mobjDRStop.Item("StopContactPersonName"))
            tfphoStopContactPersonPhone.SetValue(Nz(mobjDRStop.Item("StopContactPersonPhone")), Nz(mobjDRStop.Item("StopCountry")))
            tfphoStopContactPersonFax.SetValue(Nz(mobjDRStop.Item("StopContactPersonFax")), Nz(mobjDRStop.Item("StopCountry")))
            txtStopContactPersonEmail.Text = Nz(mobjDRStop.Item("StopContactPersonEmail"))

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub
    ''' <summary>
    ''' Fills the carrier contact controls. It blanks them when no row is bound, and otherwise reads
    ''' the Agent columns, passing the stop's country to the phone and fax controls.
    ''' </summary>
    Private Sub DisplayAgentContactPersonInfo()

        Try

            If mobjDRStop Is Nothing Then
                txtAgentContactPersonName.Text = ""
                tfphoAgentContactPersonPhone.Text = ""
                tfphoAgentContactPersonFax.Text = ""
                txtAgentContactPersonEmail.Text = ""
            Else
                txtAgentContactPersonName.Text = Nz(mobjDRStop.Item("AgentContactPersonName"))

                tfphoAgentContactPersonPhone.SetValue(Nz(mobjDRStop.Item("AgentContactPersonPhone")), Nz(mobjDRStop.Item("StopCountry")))
                tfphoAgentContactPersonFax.SetValue(Nz(mobjDRStop.Item("AgentContactPersonFax")), Nz(mobjDRStop.Item("StopCountry")))
                txtAgentContactPersonEmail.Text = Nz(mobjDRStop.Item("AgentContactPersonEmail"))

            End If


        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Opens the contact picker for the stop's contact. The exceptions thrown here serve only to
    ''' show a message through the Catch.
    ''' </summary>
    Private Sub lnkStopContactPerson_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetStopContactPerson.LinkClicked

        Dim frmContactPersons As frmContactPersons = Nothing

        Try

            If mintStopContactID = 0 Then

                If mstrPickupOrDropoff = "P" Then
                    Throw New Exception("No pickup contact has been specified.")
                Else
                    Throw New Exception("No dropoff contact has been specified.")
                End If

            End If

            frmContactPersons = New frmContactPersons
            With frmContactPersons
                .ReturnForm = Me
                .ContactID = mintStopContactID
                .ContactPersonName = txtStopContactPersonName.Text
                ' Set before ShowDialog so that a value given to ContactPersonID while the modal
                ' picker is open goes to the stop columns.
                mstrContactPersonType = "Stop"
                .ShowDialog(pfrmMDIMain)
            End With


        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not frmContactPersons Is Nothing Then
                frmContactPersons.Dispose()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Opens the contact picker for the carrier's contact, with the same flow as the stop link but
    ''' with the type set to "Agent".
    ''' </summary>
    Private Sub lnkGetAgentContactPerson_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentContactPerson.LinkClicked

        Dim frmContactPersons As frmContactPersons = Nothing

        Try


            If mintAgentContactID = 0 Then
                Throw New Exception("No carrier has been specified.")
            End If

            frmContactPersons = New frmContactPersons
            With frmContactPersons
                .ReturnForm = Me
                .ContactID = mintAgentContactID
                .ContactPersonName = txtAgentContactPersonName.Text
                mstrContactPersonType = "Agent"
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not frmContactPersons Is Nothing Then
                frmContactPersons.Dispose()
            End If

            UpdateUI()

        End Try

    End Sub
    ''' <summary>
    ''' Writes the form back to the row. The contact columns are always overwritten from the
    ''' controls. The scheduling columns are assigned only when they differ from the row, so
    ''' unchanged columns are not rewritten.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Dim drArray() As DataRow
        Dim row As DataRow
        Dim msg As String
        Dim intFirstPickup As Integer

        Try


            With mobjDRStop
                .Item("StopContactPersonName") = txtStopContactPersonName.Text
                .Item("StopContactPersonPhone") = tfphoStopContactPersonPhone.Text
                .Item("StopContactPersonFax") = tfphoStopContactPersonFax.Text
                .Item("StopContactPersonEmail") = txtStopContactPersonEmail.Text

                .Item("AgentContactPersonName") = txtAgentContactPersonName.Text
                .Item("AgentContactPersonPhone") = tfphoAgentContactPersonPhone.Text
                .Item("AgentContactPersonFax") = tfphoAgentContactPersonFax.Text
                .Item("AgentContactPersonEmail") = txtAgentContactPersonEmail.Text

                ' A new date is written to both the begin and the end Int columns, so the window
                ' never spans two days after an edit here.
                If Nz(.Item("PickupOrDropoffDateTimeBeginInt"), Nothing) <> datPickupOrDropoffDate.IntValue Then

                    .Item("PickupOrDropoffDateTimeBeginInt") = datPickupOrDropoffDate.IntValue
                    .Item("PickupOrDropoffDateTimeEndInt") = datPickupOrDropoffDate.IntValue

                    If .Item("PickupOrDropoff") = "P" Then

                        ' Finds the open invoices whose first pickup is this stop. Only pickups do
                        ' this, because a delivery date has no link to the PRO date.
                        drArray = mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("(InvoiceStatus='Open') AND (FirstPickupLoadStopScreenID=" & mobjDRStop("LoadStopScreenID").ToString & ")")

                        For Each row In drArray

                            If row("PRODateInt") <> datPickupOrDropoffDate.IntValue Then
                                intFirstPickup += 1
                            End If

                        Next

                        ' Example: three matching invoices, two of them with a different PRO date,
                        ' gives intFirstPickup = 2 and the message "There are 2 freight bills...".
                        ' Yes then sets the new date on all three rows.
                        If intFirstPickup > 0 Then
                            If intFirstPickup = 1 Then
                                msg = "There is one freight bill"
                            Else
                                msg = "There are " & intFirstPickup.ToString & " freight bills"
                            End If
                            msg &= " with a PRO Date different from the new pickup date.  Do you want to update the PRO date?"
                            If MsgBox(msg, MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                                For Each row In drArray
                                    row.Item("PRODateInt") = datPickupOrDropoffDate.IntValue
                                Next
                            End If
                        End If

                    End If

                End If

                If Nz(.Item("PickupOrDropoffDateTimeBeginTime")) <> timPickupOrDropoffTimeBegin.Value Then
                    .Item("PickupOrDropoffDateTimeBeginTime") = timPickupOrDropoffTimeBegin.Value
                End If

                If Nz(.Item("PickupOrDropoffDateTimeEndTime")) <> timPickupOrDropoffTimeEnd.Value Then
                    .Item("PickupOrDropoffDateTimeEndTime") = timPickupOrDropoffTimeEnd.Value
                End If

                If Nz(.Item("PickupOrDropoffIsScheduled"), False) <> chkPickupOrDropoffIsScheduled.Checked Then
                    .Item("PickupOrDropoffIsScheduled") = chkPickupOrDropoffIsScheduled.Checked
                End If

                If Nz(.Item("AppointmentNumber")) <> txtAppointmentNumber.Text Then
                    .Item("AppointmentNumber") = txtAppointmentNumber.Text
                End If

                ' A blank time stores 0 and an empty string. Otherwise the Int column gets the
                ' fixed value 19000101 and the time string is kept next to it.
                If timStopOpenTime.Value = "" Then
                    .Item("StopOpenTimeInt") = 0
                    .Item("StopOpenTimeTime") = ""
                Else
                    .Item("StopOpenTimeInt") = 19000101
                    .Item("StopOpenTimeTime") = timStopOpenTime.Value
                End If

                If timStopCloseTime.Value = "" Then
                    .Item("StopCloseTimeInt") = 0
                    .Item("StopCloseTimeTime") = ""
                Else
                    .Item("StopCloseTimeInt") = 19000101
                    .Item("StopCloseTimeTime") = timStopCloseTime.Value
                End If

                If Nz(.Item("BOLOrNotificationSent"), False) <> chkBOLOrNotificationSent.Checked Then
                    .Item("BOLOrNotificationSent") = chkBOLOrNotificationSent.Checked
                End If

                If Nz(.Item("Comments")) <> txtSpecialInstructions.Text Then
                    .Item("Comments") = txtSpecialInstructions.Text
                End If

            End With

            ' Cleared before DialogResult is set, which closes the modal form. If anything above
            ' throws, DialogResult stays unset and the form stays open, with part of the row
            ' already written.
            Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub
    ''' <summary>
    ''' Only clears Modified and closes the form. Contact details already placed in the row by
    ''' ContactPersonID stay there.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub
End Class
