' Lets a load editing form read, change and reload its load object (mobjLoad). It assigns carriers
' from bids or contact pickers, toggles cancellation, stores event details for later printing, and
' repaints the screen. Setting LoadID is the entry point: it releases the old write lock, refuses
' a load already open elsewhere, builds a fresh clsLoad, then runs RefreshScreenFromLoadObject and
' GetLoadEvents and selects the first stop and order. Carrier changes go through
' SetStopAgentContactID and DefaultAgentContactID, which ContactID combines. Each refresh saves
' and restores the Populating flag. Option Compare Text makes string tests such as "Metric" and
' "DefaultAgent" case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports BridaLin.ClientObjects
Imports BridaLin

Partial Public Class frmLoad : Inherits frmTFBase


    ''' <summary>
    ''' Lets outside callers rerun the form's resize layout, the same call the LoadID setter makes
    ''' when it finishes.
    ''' </summary>
    Public Sub CallResize()
        OnResize(New EventArgs)
    End Sub

    'The following function can be used to assign a carrier to this load.  It is meant
    ' to be used with acting on a bid.  It will also save any changes currently made
    ' to this load, prior to setting the carrier.
    Public Function AcceptBid(ByVal intBidID As Integer, ByVal intLoadInvoiceScreenID As Integer) As Boolean
        ' Two-pass assignment. The first AssignCarrier call passes False in its fifth argument. If
        ' it fails with a message, the user is asked whether to go on, and a Yes repeats the call
        ' with True.
        Try
            Dim strErrorMessage As String = ""

            ' Accepts the bid so that if you close the form
            ' before saving the load you are not prompted to save/not save/cancel
            ' as you are current not allowed to undo this action
            If Not mobjLoad.AssignCarrier(intBidID, intLoadInvoiceScreenID, 0, 0, False, strErrorMessage) Then
                ' A failure with no message is treated as unexpected and raised to the Catch,
                ' which shows it and returns False.
                If strErrorMessage = "" Then
                    'Shouldn't get here, but just in case
                    Throw New Exception("Assign carrier failed for an unknown reason.")
                Else
                    ' DefaultButton2 makes No the default answer, so pressing Enter leaves the
                    ' carrier unassigned.
                    If MsgBox(strErrorMessage & " Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                        'Save any modifications currently made to this load before proceeding.
                        strErrorMessage = ""
                        If Not mobjLoad.AssignCarrier(intBidID, intLoadInvoiceScreenID, 0, 0, True, strErrorMessage) Then
                            If strErrorMessage = "" Then
                                'Shouldn't get here, but just in case
                                Throw New Exception("Accept bid failed for an unknown reason.")
                            Else
                                Throw New Exception(strErrorMessage)
                            End If
                        End If
                    Else
                        ' Leaving here returns the Boolean default, False, without any error
                        ' message. The caller sees the same result as a failure.
                        Exit Function
                    End If
                End If
            End If

            ' mbBidAccepted becomes True only when the save reports success. The function still
            ' returns True after a successful assignment even if this save does not succeed.
            If SaveLoad(True) Then
                mbBidAccepted = True
            End If

            Return True
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            Return False
        End Try

    End Function

    Public ReadOnly Property BidAccepted() As Boolean
        Get
            Return mbBidAccepted
        End Get
    End Property

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Load"
        End Get
    End Property

    Public ReadOnly Property LoadDataSet() As DataSet
        Get
            Return mobjLoad.LoadDataSet
        End Get
    End Property

    Public WriteOnly Property LoadOrderID() As Integer
        Set(ByVal value As Integer)
            mintLoadOrderID = value
        End Set
    End Property

    ''' <summary>
    ''' Throws straight to the caller, with no local Catch, while unsaved edits exist. Cancel at the
    ''' prompt returns False with nothing changed.
    ''' </summary>
    Public Function ToggleLoadCanceled() As Boolean
        If Me.Modified Then
            Throw New Exception("You must save or undo your changes to this load before you can cancel it.")
        End If

        Dim vbrUpdate As MsgBoxResult = MsgBox("Update status of all open freight bills on this load?", MsgBoxStyle.YesNoCancel, pstrMsgBoxTitle)
        If vbrUpdate = MsgBoxResult.Cancel Then
            Return False
        End If

        ' The Yes/No answer becomes the flag for updating open freight bills. On success,
        ' assigning LoadID to itself reloads everything. For example, with load 57 open, the
        ' setter finds the new ID equal to the old one, skips the duplicate-form checks, and
        ' rebuilds mobjLoad and the screen from the saved data.
        If mobjLoad.ToggleLoadCanceled(IIf(vbrUpdate = MsgBoxResult.Yes, True, False)) Then
            Me.LoadID = Me.LoadID
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only stores the values for later use. Nothing is validated, and the location and stop fields
    ''' set by the other two methods are left as they were.
    ''' </summary>
    Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String)
        mintEventDate = intEventDate
        mstrEventTime = strEventTime
        mstrEventComments = strEventComments
    End Sub

    Public Sub SetLocationEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, _
                        ByVal strEventComments As String, _
                        ByVal strLocationDescription As String, ByVal strLocationCity As String, _
                        ByVal strLocationState As String, ByVal strLocationZip As String, _
                        ByVal strLocationCountry As String, ByVal intContactID As Integer, ByVal intLoadOrderIDs() As Integer)
        ' Stores the details of an event tied to a location, for later use when printing.
        Try
            'We don't need to set mStrEventType here, because the code in PrintSummary will
            ' calculate it from the number of orders.
            mstrEventComments = strEventComments

            mintEventDate = intEventDate
            mstrEventTime = strEventTime
            mstrLocationDescription = strLocationDescription
            mstrLocationCity = strLocationCity
            mstrLocationState = strLocationState
            mstrLocationZip = strLocationZip
            mstrLocationCountry = strLocationCountry
            mintLocationContactID = intContactID
            ' Arrays are reference types, so this keeps the caller's array itself. Later changes
            ' the caller makes to it are visible here.
            mintEventLoadOrderIDs = intLoadOrderIDs

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Records a stop-level event by stop ID. Location fields stored by an earlier
    ''' SetLocationEventInfo call are not cleared.
    ''' </summary>
    Public Sub SetLoadEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, _
                        ByVal strEventComments As String, ByVal intLoadStopID As Integer)
        Try
            'We don't need to set mStrEventType here, because the code in PrintSummary will
            ' calculate it from the number of orders.
            mstrEventComments = strEventComments

            mintEventDate = intEventDate
            mstrEventTime = strEventTime
            mintEventLoadStopID = intLoadStopID

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public WriteOnly Property PrintPreview() As Boolean
        Set(ByVal Value As Boolean)
            mbPrintPreview = Value
        End Set
    End Property

    ''' <summary>
    ''' Both overloads pass straight through to the load object, one addressing the order by screen
    ''' ID and one by its DataRow, and return its string result unchanged.
    ''' </summary>
    Public Function SetOrderContactID(ByVal intLoadOrderScreenID As Integer, ByVal intOrderContactID As Integer) As String
        Return mobjLoad.SetOrderContactID(intLoadOrderScreenID, intOrderContactID)
    End Function

    Public Function SetOrderContactID(ByVal objDRLoadOrder As DataRow, ByVal intOrderContactID As Integer) As String
        Return mobjLoad.SetOrderContactID(objDRLoadOrder, intOrderContactID)
    End Function

    ''' <summary>
    ''' Sets the carrier on one stop. The load object receives the inverse of bCheckInsurance, so a
    ''' caller passing False makes the first call with True, which is the same value used on the
    ''' confirmed retry.
    ''' </summary>
    Public Function SetStopAgentContactID(ByVal intLoadStopScreenID As Integer, ByVal intAgentContactID As Integer, Optional ByVal bCheckInsurance As Boolean = True) As Boolean
        Try
            ' Captured before the change. If the load had no default carrier (null or 0), the
            ' default-carrier text box is refreshed afterwards from whatever code the load row
            ' then holds.
            Dim bDefaultAgent As Boolean = (Nz(mobjLoad.LoadDataRow("DefaultAgentContactID"), 0) = 0)

            Dim strErrorMessage As String
            If Not mobjLoad.SetStopAgentContactID(intLoadStopScreenID, intAgentContactID, Not bCheckInsurance, strErrorMessage) Then
                If strErrorMessage = "" Then
                    'Shouldn't get here, but just in case
                    Throw New Exception("Set carrier failed for an unknown reason.")
                Else
                    ' Example: with bCheckInsurance True, the first call passes False. A failure
                    ' with a message shows that message, No returns False, and Yes retries with
                    ' True.
                    If MsgBox(strErrorMessage & vbCrLf & "Proceed?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                        Return False
                    Else
                        ' A failed retry reports the generic text rather than any message the load
                        ' object returned.
                        If Not mobjLoad.SetStopAgentContactID(intLoadStopScreenID, intAgentContactID, True, strErrorMessage) Then
                            'Shouldn't get here, but just in case
                            Throw New Exception("Set carrier failed for an unknown reason.")
                        End If
                    End If
                End If
            End If
            If bDefaultAgent Then
                Me.txtDefaultAgentCode.Text = Nz(mobjLoad.LoadDataRow("DefaultAgentContactCode"))
            End If
            Return True
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The getter yields 0 when there is no load object, no row, or a null column, because Nothing
    ''' converts to 0 for an Integer. The optional argument only affects the setter, where it
    ''' decides whether the carrier's insurance is checked.
    ''' </summary>
    Public Property DefaultAgentContactID(Optional ByVal bCheckInsurance As Boolean = True) As Integer
        Get
            If mobjLoad Is Nothing Then
                Return Nothing
            ElseIf mobjLoad.LoadDataRow Is Nothing Then
                Return Nothing
            Else
                Return Nz(mobjLoad.LoadDataRow("DefaultAgentContactID"), 0)
            End If
        End Get
        Set(ByVal intAgentContactID As Integer)
            Dim dt As DataTable
            Dim strErrorMessage As String

            Try
                ' Zero means clear: the ID, code, name and text box are all blanked without asking
                ' the server.
                If intAgentContactID = 0 Then
                    mobjLoad.LoadDataRow("DefaultAgentContactID") = 0
                    mobjLoad.LoadDataRow("DefaultAgentContactCode") = ""
                    mobjLoad.LoadDataRow("DefaultAgentContactName") = ""
                    Me.txtDefaultAgentCode.Text = ""
                Else
                    ' Resolves the contacts interface by its assembly-qualified name, gets a
                    ' remote instance from the remoting helper, and reads the first table of the
                    ' returned contact set.
                    dt = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAgentContactID, False).Tables(0)
                    If dt.Rows.Count = 0 Then
                        'This shouldn't happen
                        Throw New Exception("Could not find carrier in database.")
                    End If
                    If bCheckInsurance Then
                        ' When the insurance check fails with a message, the user may still
                        ' proceed. A failure with no message is raised as an error instead.
                        If Not clsDataFunctions.CheckCarrierInsurance(dt.Rows(0), strErrorMessage) Then
                            If strErrorMessage = "" Then
                                Throw New Exception("Check carrier insurance failed for an unknown reason.")
                            Else
                                If MsgBox(strErrorMessage & vbCrLf & "Proceed?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                                    ' On No, the row is left untouched and the text box goes back
                                    ' to the code still stored in the row, so the screen and the
                                    ' data agree.
                                    Me.txtDefaultAgentCode.Text = Nz(mobjLoad.LoadDataRow("DefaultAgentContactCode"))
                                    Exit Property
                                End If
                            End If
                        End If
                    End If

                    ' ID, code and name are written together from the fetched contact, so the
                    ' three columns always describe the same carrier.
                    mobjLoad.LoadDataRow("DefaultAgentContactID") = intAgentContactID
                    mobjLoad.LoadDataRow("DefaultAgentContactCode") = Nz(dt.Rows(0).Item("ContactCode"))
                    mobjLoad.LoadDataRow("DefaultAgentContactName") = Nz(dt.Rows(0).Item("ContactName"))
                    Me.txtDefaultAgentCode.Text = Nz(mobjLoad.LoadDataRow("DefaultAgentContactCode"))
                End If
            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                ' Runs on every exit, including Exit Property and errors, and dt is still Nothing
                ' when the ID was 0.
                If dt IsNot Nothing Then dt.Dispose()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Applies a picked carrier either to the load default, when mstrContactType is "DefaultAgent",
    ''' or to the currently selected stop, then offers to copy it to every stop. The Finally block
    ''' runs even after Exit Property. It clears the code-modified flags, re-picks the stop and
    ''' updates the UI.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal intContactID As Integer)
            Dim dr As DataRow
            Dim dt As DataTable

            Try
                Modify()

                Select Case mstrContactType
                    Case "DefaultAgent"
                        Me.DefaultAgentContactID = intContactID
                        ' The DefaultAgentContactID setter handles its own errors and a No answer
                        ' without reporting them, so comparing the row afterwards is how a refused
                        ' or failed change is detected.
                        If CInt(Nz(mobjLoad.LoadDataRow("DefaultAgentContactID"), 0)) <> intContactID Then
                            Me.txtDefaultAgentCode.Text = Nz(mobjLoad.LoadDataRow("DefaultAgentContactCode"))
                            Exit Property
                        End If
                    Case Else
                        ' On success, the stop's ID and code are cached in fields. On failure or
                        ' refusal the copy-to-all prompt is skipped.
                        If SetStopAgentContactID(mobjDRStop("LoadStopScreenID"), intContactID) Then
                            mintStopAgentContactID = intContactID
                            mstrStopAgentContactCode = Nz(mobjDRStop("AgentContactCode"))
                        Else
                            Exit Property
                        End If
                End Select

                If mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count > 0 Then
                    ' Asked only when the load has at least one stop. No leaves the other stops
                    ' with their current carriers.
                    If MsgBox("Update carrier on all stops?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then

                        ' Passing False skips the insurance checks the user has already dealt
                        ' with. The first stop that fails ends the loop, leaving earlier stops
                        ' changed and later ones not.
                        For Each dr In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                            If mstrContactType = "DefaultAgent" Then
                                If Not SetStopAgentContactID(dr("LoadStopScreenID"), intContactID, False) Then Exit Property
                            ElseIf dr IsNot mobjDRStop Then
                                If Not SetStopAgentContactID(dr("LoadStopScreenID"), intContactID, False) Then Exit Property
                            End If
                        Next

                        ' When the carrier came from a stop, it also becomes the load default if
                        ' it differs, again without an insurance check.
                        If Nz(mobjLoad.LoadDataRow("DefaultAgentContactID"), 0) <> intContactID Then
                            Me.DefaultAgentContactID(False) = intContactID
                        End If
                    End If
                End If

            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                dr = Nothing
                mbStopAgentContactCodeModified = False
                mbDefaultAgentContactCodeModified = False
                If dt IsNot Nothing Then dt.Dispose()
                PickStop(False)
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' With no stop selected, all four contact-person fields are blanked. Otherwise phone and fax
    ''' are set together with the stop's country.
    ''' </summary>
    Private Sub DisplayAgentContactPersonInfo()
        Try
            If mobjDRStop Is Nothing Then
                Me.txtAgentContactPersonName.Text = ""
                Me.tfphoAgentContactPersonPhone.Text = ""
                Me.tfphoAgentContactPersonFax.Text = ""
                Me.txtAgentContactPersonEmail.Text = ""
            Else
                Me.txtAgentContactPersonName.Text = Nz(mobjDRStop("AgentContactPersonName"))
                Me.tfphoAgentContactPersonPhone.SetValue(Nz(mobjDRStop("AgentContactPersonPhone")), Nz(mobjDRStop("StopCountry")))
                Me.tfphoAgentContactPersonFax.SetValue(Nz(mobjDRStop("AgentContactPersonFax")), Nz(mobjDRStop("StopCountry")))
                Me.txtAgentContactPersonEmail.Text = Nz(mobjDRStop("AgentContactPersonEmail"))
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the first combo entry whose ID equals the row's LoadTypeID. If none match, the
    ''' current selection stays. Populating is raised during the change and restored to its earlier
    ''' value, so an outer refresh that already set it keeps it set.
    ''' </summary>
    Private Sub DisplayLoadType()
        Dim intIndex As Short
        Dim bPopulating As Boolean

        Try
            bPopulating = Me.Populating
            Me.Populating = True

            With cboLoadType
                For intIndex = 0 To .Items.Count - 1
                    If CType(cboLoadType.Items(intIndex), basStringUtils.ComboItem).ID = mobjLoad.LoadDataRow("LoadTypeID") Then
                        .SelectedIndex = intIndex
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Me.Populating = bPopulating
        End Try
    End Sub

    ''' <summary>
    ''' Copies contact-person details onto the selected stop row and redisplays them. An ID of 0, or
    ''' one the server cannot find, blanks all four fields.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal intContactPersonID As Integer)
            Dim dt As DataTable
            Dim strAgentContactPersonName, strAgentContactPersonPhone As String
            Dim strAgentContactPersonFax, strAgentContactPersonEmail As String

            Try
                If intContactPersonID = 0 Then
                    strAgentContactPersonName = ""
                    strAgentContactPersonPhone = ""
                    strAgentContactPersonFax = ""
                    strAgentContactPersonEmail = ""
                Else
                    dt = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactPersonID).Tables(0)
                    If dt.Rows.Count = 0 Then
                        strAgentContactPersonName = ""
                        strAgentContactPersonPhone = ""
                        strAgentContactPersonFax = ""
                        strAgentContactPersonEmail = ""

                    Else
                        strAgentContactPersonName = Nz(dt.Rows(0).Item("ContactPersonName"))
                        strAgentContactPersonPhone = Nz(dt.Rows(0).Item("ContactPersonPhone"))
                        strAgentContactPersonFax = Nz(dt.Rows(0).Item("ContactPersonFax"))
                        strAgentContactPersonEmail = Nz(dt.Rows(0).Item("ContactPersonEmail"))
                    End If
                End If
                ' Writes into the selected stop row. With no stop selected this raises an error,
                ' which is shown by the Catch, and the form is not marked modified.
                mobjDRStop("AgentContactPersonName") = strAgentContactPersonName
                mobjDRStop("AgentContactPersonPhone") = strAgentContactPersonPhone
                mobjDRStop("AgentContactPersonFax") = strAgentContactPersonFax
                mobjDRStop("AgentContactPersonEmail") = strAgentContactPersonEmail
                DisplayAgentContactPersonInfo()
                ' Set only after the row and display are updated, so a failed lookup leaves the
                ' form's modified state unchanged.
                MyBase.Modified = True
            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                If dt IsNot Nothing Then dt.Dispose()
                dt = Nothing
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The getter returns 0 when no load object or row exists. The setter loads the given ID, where
    ''' 0 starts a new load, and rebuilds the whole screen. Its errors are passed back to the
    ''' caller.
    ''' </summary>
    Public Property LoadID() As Integer
        Get
            If mobjLoad Is Nothing Then
                Return Nothing
            ElseIf mobjLoad.LoadDataRow Is Nothing Then
                Return Nothing
            Else
                Return mobjLoad.LoadDataRow("LoadID")
            End If
        End Get
        Set(ByVal nNewLoadID As Integer)
            Dim intLoadID As Integer
            Dim frm As System.Windows.Forms.Form
            Dim bErrorFlag As Boolean = False
            Dim bPopulating As Boolean
            Dim bFormInUse As Boolean

            Try
                bFormInUse = False
                bPopulating = Me.Populating
                ' The old load's ID is remembered for the duplicate checks, and its write lock is
                ' released before anything else happens.
                If mobjLoad IsNot Nothing Then
                    intLoadID = mobjLoad.LoadDataRow("LoadID")
                    mobjLoad.ReleaseWriteLock(False)
                End If

                ' These checks run only for an existing load that differs from the one shown, so
                ' reloading the same ID, as ToggleLoadCanceled does, skips them.
                If nNewLoadID <> 0 And nNewLoadID <> intLoadID Then
                    'Determine if we already have an open form for this load
                    For Each frm In basFormUtilities.Forms
                        If Not frm Is Me Then
                            If frm.Name = "frmLoad" Then
                                If (CType(frm, frmLoad).LoadID) = nNewLoadID Then
                                    bFormInUse = True
                                    CType(frm, frmLoad).Show()
                                    CType(frm, frmLoad).Focus()
                                    ' This form is disposed and the existing one brought forward,
                                    ' then the throw reports the conflict. bFormInUse stops the
                                    ' Finally block from touching the disposed form.
                                    MyBase.Dispose()
                                    Throw New Exception("This load is already open.")
                                End If
                            End If
                        End If
                    Next
                End If

                If nNewLoadID <> 0 And nNewLoadID <> intLoadID Then
                    'Determine if we already have an open invoice form for this load
                    For Each frm In basFormUtilities.Forms
                        If Not frm Is Me Then
                            If frm.Name = "frmLoadInvoice" Then
                                If (CType(frm, frmLoadInvoice).LoadID) = nNewLoadID Then
                                    bFormInUse = True
                                    ' A load cannot be opened while a freight bill form for it is
                                    ' open. This form is disposed and the user is told to close
                                    ' that form first.
                                    MyBase.Dispose()
                                    Throw New Exception("A freight bill associated with this load is currently open. You must close it before opening this load.")
                                End If
                            End If
                        End If
                    Next
                End If

                Cursor.Current = Cursors.WaitCursor
                Me.Populating = True

                ClearFields(Me)
                Me.AddNew = (nNewLoadID = 0)

                ' A fresh load object replaces the old one, and setting its LoadID fills it before
                ' the totals labels read its figures.
                mobjLoad = New clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, mbGenerateNewLoadID)
                mobjLoad.LoadID = nNewLoadID

                Me.lblTotalChargesData.Text = Format(mobjLoad.TotalCharges, "Currency")
                Me.lblTotalCostsData.Text = Format(mobjLoad.TotalCosts, "Currency")
                Me.lblTotalChargeBalanceData.Text = Format(mobjLoad.TotalChargeBalance, "Currency")
                Me.lblTotalCostBalanceData.Text = Format(mobjLoad.TotalCostBalance, "Currency")

                ' Cleared so no row from the previous load's data is used as the selected stop
                ' during the refresh.
                mobjDRStop = Nothing

                ' Passing False for bTrapError makes refresh errors reach this Catch, so the
                ' caller learns the load failed to display.
                Me.RefreshScreenFromLoadObject(True, False)

                If AddNew Then
                    Me.Text = "Load (New)"
                Else
                    Me.IsReadOnly = mobjLoad.IsReadOnly
                    Me.Text = "Load " & mobjLoad.LoadDataRow("LoadID") & IIf(Me.IsReadOnly, " (Read Only)", "")
                End If

                ' Checking Notes first fixes which events GetLoadEvents fetches for a newly opened
                ' load.
                optShowNotes.Checked = True
                GetLoadEvents()

                If tflvwStops.Items.Count > 0 Then
                    tflvwStops.Items(0).Selected = True
                    PickStop(False)
                End If

                If tflvwOrders.Items.Count > 0 Then
                    tflvwOrders.Items(0).Selected = True
                    PickOrder(False)
                End If

            Catch ex As Exception
                bErrorFlag = True
                Throw ex
            Finally
                ' Cleanup runs only on success. On error or a duplicate form, Populating, Modified
                ' and the cursor are left as they are.
                If Not (bFormInUse Or bErrorFlag) Then
                    Me.Populating = bPopulating
                    If mobjLoad.LoadDataRow IsNot Nothing Then
                        optShowOrderStops.Checked = True
                    End If
                    frm = Nothing
                    Cursor.Current = Cursors.Default
                    ' Modified and the load's changed-record tracking are both reset, so a freshly
                    ' loaded load starts with no pending edits.
                    Modified = False
                    mobjLoad.LoadSet_ResetChangedRecords(False)
                    UpdateUI()
                    OnResize(New EventArgs)
                End If
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Redisplays the stops, stop-orders and orders lists, keeping each list's selection when
    ''' exactly one item was selected. The item is reselected by position, not by row identity. If a
    ''' list has shrunk, the out-of-range index raises an error, which is shown, and the lists after
    ''' it are not refreshed.
    ''' </summary>
    Private Sub RefreshStopsAndOrders()
        Dim nSelectedIndex As Integer

        Try
            If tflvwStops.SelectedItems.Count = 1 Then
                nSelectedIndex = tflvwStops.SelectedItems.Item(0).Index
            Else
                nSelectedIndex = -1
            End If
            DisplayLoadStops()
            If nSelectedIndex >= 0 Then
                tflvwStops.Items(nSelectedIndex).Selected = True
                tflvwStops.Items(nSelectedIndex).EnsureVisible()
            End If

            If tflvwLoadStopOrders.SelectedItems.Count = 1 Then
                nSelectedIndex = tflvwLoadStopOrders.SelectedItems.Item(0).Index
            Else
                nSelectedIndex = -1
            End If
            DisplayLoadStopOrders()
            If nSelectedIndex >= 0 Then
                tflvwLoadStopOrders.Items(nSelectedIndex).Selected = True
                tflvwLoadStopOrders.Items(nSelectedIndex).EnsureVisible()
            End If

            If tflvwOrders.SelectedItems.Count = 1 Then
                nSelectedIndex = tflvwOrders.SelectedItems.Item(0).Index
            Else
                nSelectedIndex = -1
            End If
            DisplayLoadOrders()
            If nSelectedIndex >= 0 Then
                tflvwOrders.Items(nSelectedIndex).Selected = True
                tflvwOrders.Items(nSelectedIndex).EnsureVisible()
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the screen from mobjLoad. bIncludeFieldsFromLoadTable adds the header fields from
    ''' the load row. bTrapError chooses between showing an error and rethrowing it. The Finally
    ''' block always re-picks the stop, restores Populating and updates the UI.
    ''' </summary>
    Public Sub RefreshScreenFromLoadObject(ByVal bIncludeFieldsFromLoadTable As Boolean, Optional ByVal bTrapError As Boolean = True)
        Dim dr As DataRow
        Dim intMaximumLength As Integer
        Dim bPopulating As Boolean

        Try
            bPopulating = Me.Populating
            Me.Populating = True

            ' Totals are synced first, so the counts, totals and net revenue shown below reflect
            ' the current stops and bills.
            mobjLoad.SyncLoadTotals(False)

            If Nz(mobjLoad.LoadDataRow("SystemOfMeasurement")) = "Metric" Then
                Me.lblOrderMileage.Text = "Distance (Km):"
                Me.lblStopOrderMileage.Text = "Distance (Km):"
                Me.lblOrderCube.Text = "Cube (m³)"
                Me.lblStopOrderCube.Text = "Cube (m³)"
            Else
                Me.lblOrderMileage.Text = "Mileage"
                Me.lblStopOrderMileage.Text = "Mileage"
                Me.lblOrderCube.Text = "Cube (ft³)"
                Me.lblStopOrderCube.Text = "Cube (ft³)"
            End If

            ' DataColumn.MaxLength is -1 when unlimited, and a TextBox treats 0 as no limit, so -1
            ' becomes 0.
            intMaximumLength = mobjLoad.LoadDataRow.Table.Columns("Comments").MaxLength
            Me.txtComments.MaxLength = IIf(intMaximumLength < 0, 0, intMaximumLength)


            If bIncludeFieldsFromLoadTable Then
                dr = mobjLoad.LoadDataRow()

                Me.RefreshLoadStatus()
                Me.tfdecLoadID.Value = dr.Item("LoadID")
                DisplayLoadType()
                Me.txtComments.Text = Nz(dr.Item("Comments"))
                Me.txtDefaultAgentCode.Text = Nz(dr.Item("DefaultAgentContactCode"))
                If Nz(dr.Item("LoadStatusID"), 0) = clsTFEnums.LoadStatusID.Canceled Then
                    Me.lnkToggleLoadCanceled.Text = "Re-open This Load"
                Else
                    Me.lnkToggleLoadCanceled.Text = "Cancel This Load"
                End If

                ' ToString on a DBNull value gives an empty string, so null columns clear these
                ' boxes without needing Nz.
                Me.txtAssignedToUser.Text = dr.Item("AssignedToName").ToString
                Me.txtWorkflowStatusNotes.Text = dr.Item("WorkflowStatusNotes").ToString
                dr = Nothing
            End If

            DisplayLoadStops()
            DisplayLoadOrders()
            DisplayLoadInvoices("Charge")
            DisplayLoadInvoices("Cost")
            Me.fraCharges.Text = "Customer freight bills (" & mobjLoad.ChargesCount.ToString() & ")"
            Me.fraCosts.Text = "Carrier freight bills (" & mobjLoad.CostsCount.ToString() & ")"
            ' Net revenue is charges minus costs. For example, 1500 in charges and 1200 in costs
            ' shows 300 as currency.
            Me.lblNetRevenueData.Text = Format(mobjLoad.TotalCharges - mobjLoad.TotalCosts, "Currency")
            ' The code text boxes now match the data, so their edit flags are reset.
            mbStopAgentContactCodeModified = False
            mbDefaultAgentContactCodeModified = False
        Catch ex As Exception
            If bTrapError Then
                basErrorHandler.ShowErrorMsg(ex, False)
            Else
                Throw ex
            End If
        Finally
            Cursor.Current = Cursors.Default
            PickStop(False)
            Me.Populating = bPopulating
            Me.UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the events list from the server. Tracking, when checked, takes priority and ignores
    ''' the event code. Otherwise Notes fetches note events only, and any other option fetches every
    ''' event type.
    ''' </summary>
    Private Sub GetLoadEvents()
        Dim objLoads As ILoads
        Dim dt As DataTable
        Dim nEventCode As Integer

        Try
            If optShowNotes.Checked Then
                nEventCode = clsTFEnums.EventTypeID.Note
            Else
                'Get all events: manual and automatic
                nEventCode = clsTFEnums.EventTypeID.Undefined
            End If

            objLoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
            If optShowTracking.Checked Then
                dt = objLoads.GetLoadTrackingEvents(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadDataRow("LoadID"), 0, pobjUser.UserName).Tables(0)
            Else
                dt = objLoads.GetLoadEvents(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadDataRow("LoadID"), nEventCode).Tables(0)
            End If
            ' Headers are set before the table is bound, and LoadEventID is used as the key
            ' column.
            SetupColumnHeaders("tflvwEvents")
            tflvwEvents.SetDataTable(dt, New String() {"LoadEventID"})

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objLoads = Nothing
            If dt IsNot Nothing Then dt.Dispose()
        End Try

    End Sub

End Class
