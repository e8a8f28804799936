Option Compare Text
Option Explicit On

Imports BridaLin
Imports BridaLin.clsTFEnums

Public Class frmNewLoadWizard
    Inherits frmTFBase
#Region " Member Variables "
    'Member Variables
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
	''' <summary>
	''' Holds wizard step names in visit order, each keyed by its own name. It drives both the
	''' Previous link and the step number in the title.
	''' </summary>
	Private mcolControls As New Collection
	Private mstrCurrentControl As String
	Private mstrControlMessage As String
    Private mintLoadType As clsTFEnums.LoadTypeID
	Private mstrOrderType As String
    Private mstrStopType As String
    Private mstrMethodOfPayment As String
    Private mfrmLoad As frmLoad
#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeForm()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region " Member Variables "

#End Region

#Region " Form Wide Subs & Functions "

    Private Sub InitializeForm()
        TFInitializeForm()
        'Set the default values
        mstrOrderType = "Single"
        mstrStopType = "Single"
        mstrMethodOfPayment = "PPD"
        'Set up initial wizard screen
        mstrCurrentControl = "ctlNewLoadWizard_Intro"
    End Sub

    Public Property LoadForm() As frmLoad
        Get
            Return mfrmLoad
        End Get
        Set(ByVal Value As frmLoad)
            mfrmLoad = Value
        End Set
    End Property

	''' <summary>
	''' This must be called before the wizard shows anything. The constructor only names the Intro
	''' step, and the first display happens here. The steps share this one load object.
	''' </summary>
	Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad)
		Try
			mobjLoad = objLoad
            DisplayWizardControl()
		Catch excExcept As Exception
			Throw excExcept
		End Try
	End Sub

	Private Sub DisplayWizardControl()
		Dim objControl As Control
		Dim intControlIndex As Integer
		Dim strControl As String
		Dim blnCurrentFound As Boolean
		Dim blnKeepCurrentCollection As Boolean
		Try
            ' Only one step control is expected in the panel, because the forwarding members below
            ' all address Controls(0).
            For Each objControl In panControl.Controls
                objControl.Dispose()
            Next

			blnCurrentFound = False
			' mcolControls is the history of visited steps. Every entry after the current step is
			' dropped, so going back and then taking a different branch (for example Carrier
			' skipping CarrierInvoice) leaves no stale steps ahead.
			For Each strControl In mcolControls
				If Not blnCurrentFound Then
					If strControl = mstrCurrentControl Then blnCurrentFound = True
				Else
					mcolControls.Remove(strControl)
				End If
			Next

			' intControlIndex is the 1-based position of the current step in the history. If the
			' step is not found, the loop ends at Count + 1, which is where Add places it.
			' Example: history Intro, Pickup with current Dropoff gives 3, so Dropoff becomes item
			' 3 and the title reads "Step 3".
			intControlIndex = 1
			blnKeepCurrentCollection = False
			For Each strControl In mcolControls
				If strControl = mstrCurrentControl Then blnKeepCurrentCollection = True : Exit For
				intControlIndex += 1
			Next
			' The step name is also the Collection key, and adding a duplicate key raises an
			' error, so a step is only added when it is not already present.
			If Not blnKeepCurrentCollection Then mcolControls.Add(mstrCurrentControl, mstrCurrentControl)
            'set the title to show the step index
            Text = "New Load" & " (Step " & intControlIndex & ")"

            'sync the load totals so we deal with current totals
            mobjLoad.SyncLoadTotals(False)


            Select Case mstrCurrentControl
                Case "ctlNewLoadWizard_Intro"
                    objControl = New ctlNewLoadWizard_Intro
                    With CType(objControl, ctlNewLoadWizard_Intro)
                        .WizardForm = Me
                        .SetLoadObject(mobjLoad)
                        .StopType = mstrStopType
                        .OrderType = mstrOrderType
                        .MethodOfPayment = mstrMethodOfPayment
                    End With
                Case "ctlNewLoadWizard_Error"
                    objControl = New ctlNewLoadWizard_Error
                    With CType(objControl, ctlNewLoadWizard_Error)
                        .WizardForm = Me
                        .ErrorMessage = mstrControlMessage
                    End With
                Case "ctlNewLoadWizard_Pickup"
                    ' Pickup and Dropoff share one control class; the "P" or "D" passed in selects
                    ' which stop it edits.
                    objControl = New ctlNewLoadWizard_Stop
                    With CType(objControl, ctlNewLoadWizard_Stop)
                        .WizardForm = Me
                        .SetLoadObject(mobjLoad, "P")
                    End With
                Case "ctlNewLoadWizard_Dropoff"
                    objControl = New ctlNewLoadWizard_Stop
                    With CType(objControl, ctlNewLoadWizard_Stop)
                        .WizardForm = Me
                        .SetLoadObject(mobjLoad, "D")
                    End With
                Case "ctlNewLoadWizard_Order"
                    objControl = New ctlNewLoadWizard_Order
                    With CType(objControl, ctlNewLoadWizard_Order)
                        .WizardForm = Me
                        .SetLoadObject(mobjLoad)
                    End With
                Case "ctlNewLoadWizard_Carrier"
                    objControl = New ctlNewLoadWizard_Carrier
                    With CType(objControl, ctlNewLoadWizard_Carrier)
                        .WizardForm = Me
                        .MethodOfPayment = mstrMethodOfPayment
                        .SetLoadObject(mobjLoad)
                    End With
                Case "ctlNewLoadWizard_CarrierInvoice"
                    objControl = New ctlNewLoadWizard_Invoice
                    With CType(objControl, ctlNewLoadWizard_Invoice)
                        .WizardForm = Me
                        ' "Cost" marks the carrier side and "Charge" the customer side. These are
                        ' the same LoadInvoiceType values that the MethodOfPayment setter filters
                        ' on.
                        .SetLoadObject(mobjLoad, "Cost")
                    End With
                Case "ctlNewLoadWizard_CustomerInvoice"
                    objControl = New ctlNewLoadWizard_Invoice
                    With CType(objControl, ctlNewLoadWizard_Invoice)
                        .WizardForm = Me
                        .SetLoadObject(mobjLoad, "Charge")
                    End With
                Case "ctlNewLoadWizard_Finish"
                    objControl = New ctlNewLoadWizard_Finish
                    With CType(objControl, ctlNewLoadWizard_Finish)
                        .WizardForm = Me
                    End With
                Case Else
                    Throw New Exception("Unable to load wizard control for control " & mstrCurrentControl)
            End Select

            'add the control to the designated place
            panControl.Controls.Add(objControl)
            ' Focus is requested only after the control is in the panel, because a control without
            ' a parent cannot take focus.
            objControl.Focus()

        Catch excExcept As Exception
            ' Errors are shown rather than rethrown. UpdateUI in Finally still runs, so the links
            ' match mstrCurrentControl even when building the step failed.
            ShowErrorMsg(excExcept, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkPrevious_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrevious.LinkClicked
        Dim intCurrentControlIndex As Integer
        Dim strControl As String

        Try
            ' The Error and Finish steps hold no entered values, so they are left without
            ' validation. On any other step, invalid data blocks going back.
            If mstrCurrentControl <> "ctlNewLoadWizard_Error" And _
            mstrCurrentControl <> "ctlNewLoadWizard_Finish" Then

                'make sure that we can save the values for the visible control
                If Not CObj(panControl.Controls(0)).Valid Then Exit Sub
                'save the values of the current control
                CObj(panControl.Controls(0)).SaveValues()

            End If

            'find the current control this is not nothing assure that we are not messing
            'with the current control
            intCurrentControlIndex = 1
            'loop through all controls in the collection looking for the current control
            For Each strControl In mcolControls
                If strControl = mstrCurrentControl Then Exit For
                intCurrentControlIndex += 1
            Next

            'at this point intCurrentControlIndex represents the index of the current control
            mstrCurrentControl = mcolControls.Item(intCurrentControlIndex - 1)
            DisplayWizardControl()
        Catch excExcept As Exception
            ShowErrorMsg(excExcept, False)
        End Try
    End Sub

    Private Sub lnkNext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNext.LinkClicked
        Dim objControl As Control
        Dim objLoad As frmLoad
        Dim strNextControl As String

        'Determine the next control
        Try
            ' Finish closes with OK. Any other step is validated and saved before the next step is
            ' chosen.
            If lnkNext.Text = "Finish" Then
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                'capture the current control
                objControl = panControl.Controls(0)

                mstrControlMessage = ""
                objLoad = LoadForm
                'get the current control that is now being left
                Select Case mstrCurrentControl
                    Case "ctlNewLoadWizard_Intro"
                        With CType(objControl, ctlNewLoadWizard_Intro)
                            'if not valid then exit this sub
                            If Not .Valid Then Exit Sub
                            'the data was okay now set the values from form onto object
                            .SaveValues()
                            'get the load type for making determination where to go
                            mintLoadType = .LoadType
                            mstrStopType = .StopType
                            mstrOrderType = .OrderType
                            mstrMethodOfPayment = .MethodOfPayment


                            ' Checks run in this order and the first match wins. Every refused
                            ' choice routes to the Error step, where Next is disabled, leaving
                            ' only Previous, Cancel or the classic view.
                            If mintLoadType = clsTFEnums.LoadTypeID.RouteOnly Then
                                strNextControl = "ctlNewLoadWizard_Error"
                                mstrControlMessage = "Route Only loads are not supported by this wizard. Please use the classic view load screen for this type of load."
                            ElseIf mintLoadType = clsTFEnums.LoadTypeID.RouteandPayBill Then
                                strNextControl = "ctlNewLoadWizard_Error"
                                mstrControlMessage = "Route and Pay/Bill loads are not supported by this wizard. Please use the classic view load screen for this type of load."
                            ElseIf mintLoadType = clsTFEnums.LoadTypeID.RouteAndPayQuote Then
                                strNextControl = "ctlNewLoadWizard_Error"
                                mstrControlMessage = "Route and Pay/Quote loads are not supported by this wizard. Please use the classic view load screen for this type of load."
                            ElseIf mstrStopType = "Multi" Then
                                strNextControl = "ctlNewLoadWizard_Error"
                                mstrControlMessage = "Multiple stop loads are not supported by this wizard. Please use the classic view load screen for this type of load."
                            ElseIf mstrOrderType = "Multi" Then
                                strNextControl = "ctlNewLoadWizard_Error"
                                mstrControlMessage = "Multiple order loads are not supported by this wizard. Please use the classic view load screen for this type of load."
                            Else
                                strNextControl = "ctlNewLoadWizard_Pickup"
                            End If
                        End With
                    Case "ctlNewLoadWizard_Pickup"
                        With CType(objControl, ctlNewLoadWizard_Stop)
                            If Not .Valid Then Exit Sub
                            .SaveValues()
                            strNextControl = "ctlNewLoadWizard_Dropoff"
                        End With
                    Case "ctlNewLoadWizard_Dropoff"
                        With CType(objControl, ctlNewLoadWizard_Stop)
                            If Not .Valid Then Exit Sub
                            .SaveValues()
                            strNextControl = "ctlNewLoadWizard_Order"
                        End With
                    Case "ctlNewLoadWizard_Order"
                        With CType(objControl, ctlNewLoadWizard_Order)
                            If Not .Valid Then Exit Sub
                            .SaveValues()
                            strNextControl = "ctlNewLoadWizard_Carrier"
                            mstrControlMessage = ""
                        End With
                    Case "ctlNewLoadWizard_Carrier"
                        With CType(objControl, ctlNewLoadWizard_Carrier)
                            If Not .Valid Then Exit Sub
                            .SaveValues()
                            'If no carrier then bypass carrier invoice screen
                            If (mintLoadType = clsTFEnums.LoadTypeID.Dedicated) Or (Nz(mobjLoad.LoadDataRow("DefaultAgentContactID"), 0) = 0) Then
                                strNextControl = "ctlNewLoadWizard_CustomerInvoice"
                            Else
                                strNextControl = "ctlNewLoadWizard_CarrierInvoice"
                            End If
                        End With
                    Case "ctlNewLoadWizard_CarrierInvoice"
                        With CType(objControl, ctlNewLoadWizard_Invoice)
                            If Not .Valid Then Exit Sub
                            .SaveValues()
                            ' This message is only read by the Error step, and the Error step is
                            ' never reached from here.
                            mstrControlMessage = "You have completed the new load wizard.  Click finish to continue on to the load."
                            strNextControl = "ctlNewLoadWizard_CustomerInvoice"
                        End With
                    Case "ctlNewLoadWizard_CustomerInvoice"
                        With CType(objControl, ctlNewLoadWizard_Invoice)
                            If Not .Valid Then Exit Sub
                            .SaveValues()
                            strNextControl = "ctlNewLoadWizard_Finish"
                            mstrControlMessage = "You have completed the new load wizard.  Click finish to continue on to the load."
                        End With
                    Case Else
                        Throw New Exception("Unable to determine next wizard control after " & mstrCurrentControl)
                End Select

                'set the current control to the next control
                mstrCurrentControl = strNextControl
                'call to set load
                DisplayWizardControl()
            End If
        Catch excExcept As Exception
            ShowErrorMsg(excExcept, False)
		End Try
    End Sub

    Public Overrides Sub UpdateUI()
        Try
            'update the base user interface
            MyBase.UpdateUI()
            ' The Finish step hides every navigation link, so none of them can leave it.
            If mstrCurrentControl = "ctlNewLoadWizard_Finish" Then
                lnkPrevious.Visible = False
                lnkNext.Visible = False
                lnkCancelNewLoad.Visible = False
                lnkClassicView.Visible = False
            Else
                lnkPrevious.Enabled = (mstrCurrentControl <> "ctlNewLoadWizard_Intro")
                lnkNext.Enabled = (mstrCurrentControl <> "ctlNewLoadWizard_Error")
            End If
        Catch excExcept As Exception
            Throw excExcept
        End Try

    End Sub

#End Region

    'Forward Certain Properties Of Child Controls
    Public WriteOnly Property ContactID() As Object
        Set(ByVal Value As Object)
            ' These forwarders are late bound to whichever step is shown. They fail if that step
            ' lacks the member.
            CObj(panControl.Controls(0)).ContactID = Value
        End Set
    End Property

    Public WriteOnly Property ContactPersonID() As Object
        Set(ByVal Value As Object)
            CObj(panControl.Controls(0)).ContactPersonID = Value
        End Set
    End Property

    Public Function CalculateMileage(ByVal strSystemOfMeasurement As String, _
                                        ByVal strPickupZipCode As String, _
                                        ByVal strDropoffZipCode As String) As Boolean
        'this interfaces with the mileage calculator form
        Dim frmMilCalc As frmMileageCalculator
        'DialogResult as boolean
        'true means user clicked OK and it is okay to get mileage
        Try
            frmMilCalc = New frmMileageCalculator
            'set the system of measurement
            frmMilCalc.SystemOfMeasurement = strSystemOfMeasurement
            'set the pickup zipcode
            frmMilCalc.SetStopZipCode(1, strPickupZipCode)
            'set the dropoff zip code
            frmMilCalc.SetStopZipCode(2, strDropoffZipCode)
            With frmMilCalc
                'this actually performs the calculation with the values passed in
                .CalculateMileage()
                'show the form as a dialog
                .ReturnForm = Me
                ' ReturnForm is set before ShowDialog because nothing after ShowDialog runs until
                ' the modal dialog closes. The function returns True only for OK. If an exception
                ' occurs, it is shown and the function returns False.
                Return (.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK)
            End With
        Catch excExcept As Exception
            ShowErrorMsg(excExcept, False)
        Finally
            'make sure that the resource is released on the form that was created
            If frmMilCalc IsNot Nothing Then
                frmMilCalc.Dispose()
            End If
            frmMilCalc = Nothing
        End Try
    End Function

    Public WriteOnly Property Mileage() As Object
        Set(ByVal Value As Object)
            CObj(panControl.Controls(0)).Mileage = Value
        End Set
    End Property

    'User clicked on Classic Load Screen Link; Display Classic Load Screen With Data
    'Entered in New Load Wizard 
    Private Sub lnkClassicView_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClassicView.LinkClicked
		Try
            If mstrCurrentControl <> "ctlNewLoadWizard_Error" And _
            mstrCurrentControl <> "ctlNewLoadWizard_Finish" Then

                'make sure that we can save the values for the visible control
                If Not CObj(panControl.Controls(0)).Valid Then Exit Sub
                'save the values of the current control
                CObj(panControl.Controls(0)).SaveValues()
            End If

            'close this form and tell form to create classic load screen
            DialogResult = Windows.Forms.DialogResult.OK

        Catch excExcept As Exception
            ShowErrorMsg(excExcept, False)
        End Try
    End Sub

    'User canceled the wizard
    Private Sub lnkCancelNewLoad_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelNewLoad.LinkClicked
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Property MethodOfPayment() As String
        Get
            Return mstrMethodOfPayment
        End Get
        Set(ByVal Value As String)
            Dim drInvoice As DataRow
            Try
                ' The field is stored even when no load is set yet. Intro later receives it. Only
                ' Charge invoice lines are updated.
                mstrMethodOfPayment = Value
                'if load object set then set the method of payment for every invoice line
                If Not mobjLoad Is Nothing Then
                    For Each drInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                        'only update the customer type invoices
                        If Nz(drInvoice("LoadInvoiceType")) = "Charge" Then
                            drInvoice("MethodOfPayment") = mstrMethodOfPayment
                            'update the bill to contact based upon method of payment
                            SetLoadInvoiceBillToWithPrompt(mobjLoad, drInvoice("LoadInvoiceScreenID"), -1)
                        End If
                    Next
                End If
            Catch excExcept As Exception
                ' Errors are shown, not rethrown. The new value stays stored even if some invoice
                ' rows were not updated.
                ShowErrorMsg(excExcept, False)
            Finally
                drInvoice = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' This is only assigned when leaving Intro. Until then it holds the enum field's default of 0.
    ''' </summary>
    Public ReadOnly Property LoadTypeID As Integer
        Get
            Return mintLoadType
        End Get
    End Property

    'sets the city zipcode for the proper location
    Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)
            ' The zip code is only passed on while a stop step is shown. On any other step it is
            ' ignored.
            If mstrCurrentControl = "ctlNewLoadWizard_Pickup" _
            Or mstrCurrentControl = "ctlNewLoadWizard_Dropoff" Then
                'only set if the current control is a pickup or dropoff
                CType(panControl.Controls(0), ctlNewLoadWizard_Stop).ZipCode(strCountry) = Value
            End If
        End Set
    End Property

    'rating information sent from client object to set the rating actions and rates
    Public Sub SetRatingInformation(ByVal objDRCharges() As System.Data.DataRow, ByVal intAgentContactID As Integer, ByVal intAgentContactServiceID As Integer)
        'call the setratinginformation for the current control in wizard 
        'handle the exception here so that it goes back and sets the disable flag at the proper time
        Try
            ' On the Carrier step the call is refused with an error message. On steps not listed
            ' here it does nothing.
            If mstrCurrentControl = "ctlNewLoadWizard_Carrier" Then
                Throw New Exception("SetCarrierRatingInformation not supported.")
            ElseIf mstrCurrentControl = "ctlNewLoadWizard_CarrierInvoice" Then
                CType(panControl.Controls(0), ctlNewLoadWizard_Invoice).SetRatingInformation(objDRCharges, intAgentContactID, intAgentContactServiceID)
            ElseIf mstrCurrentControl = "ctlNewLoadWizard_CustomerInvoice" Then
                CType(panControl.Controls(0), ctlNewLoadWizard_Invoice).SetRatingInformation(objDRCharges, intAgentContactID, intAgentContactServiceID)
            End If
        Catch excExcept As Exception
            ShowErrorMsg(excExcept, False)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is passed for the event args; the handlers never read them.
    ''' </summary>
    Public Sub MoveNextStep()
        'move to the next step
        lnkNext_LinkClicked(lnkNext, Nothing)
    End Sub

    Public Sub MovePreviousStep()
        'move to the previous step
        lnkPrevious_LinkClicked(lnkPrevious, Nothing)
    End Sub

    'rate shops a load invoice
    Public Sub RateShopLoadInvoice(ByVal intLoadInvoiceScreenID As Integer)
        'create the loadratecomparison screen and re-rate
        Try
            Using frmRateCompare As New frmLoadRateComparison
                With frmRateCompare
                    .ReturnForm = Me
                    .RateShopLoadInvoice(mobjLoad, intLoadInvoiceScreenID)
                    .ShowDialog(pfrmMDIMain)
                End With
            End Using
        Catch excExcept As Exception
            ShowErrorMsg(excExcept, False)
        End Try
    End Sub
End Class
