' Provides a dialog for editing one contact's mapping from a charge to a charge GL code and a cost
' GL code. The constructor fills both GL combos from remote lookups, and each combo starts with a
' blank item whose ID is 0. Callers set ContactID before ContactChargeGLCodeID, because that
' setter loads the mapping using the current contact ID, or clears the form when given zero. The
' charge code box finds its charge ID on validation, and OK saves the stored IDs with the selected
' combo IDs and then closes with DialogResult OK.
Option Compare Text

Imports BridaLin

Public Class frmContactChargeGLCode
    Inherits PRILAVEX.frmTFBase
    ''' <summary>
    ''' ID of the mapping being edited, where 0 means a new mapping; it is passed unchanged to the
    ''' save call.
    ''' </summary>
    Dim mintContactChargeGLCodeID As Integer
    Dim mintContactID As Integer
    ''' <summary>
    ''' Charge ID found from the loaded row or from charge code validation; 0 means there is no
    ''' valid charge, and OK refuses to save.
    ''' </summary>
    Dim mintChargeID As Integer

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it adds items to combos that the designer code
        ' creates.
        InitializeForm()
    End Sub

    Public Property ContactID() As Integer
        Get
            Return mintContactID
        End Get
        Set(ByVal Value As Integer)
            mintContactID = Value
        End Set
    End Property

    Public Property ContactChargeGLCodeID() As Integer
        Get
            Return mintContactChargeGLCodeID
        End Get
        Set(ByVal Value As Integer)
            Dim dset As DataSet
            Dim item As ComboItem

            Dim r As DataRow

            Try

                If Value = 0 Then

                    'We are clearing fields so set everything to zero
                    mintContactChargeGLCodeID = 0
                    mintChargeID = 0

                    'Refresh the form
                    ClearFields(Me)
                Else
                    ' The lookup is filtered by both Value and mintContactID, so a contact ID set
                    ' later would not change the loaded row.
                    dset = CType(pobjRemotingHelper.GetObject _
                                (System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts). _
                                GetContactChargeGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, mintContactID)

                    ' Exactly one row is required; zero or several rows raise an error before
                    ' mintContactChargeGLCodeID is assigned, so the previous ID is kept.
                    If dset.Tables(0).Rows.Count <> 1 Then
                        Throw New Exception("Mapping not found.")
                    End If

                    mintContactChargeGLCodeID = Value

                    r = dset.Tables(0).Rows(0)

                    mintChargeID = Nz(r("ChargeID"), 0)
                    txtChargeCode.Text = Nz(r("ChargeCode"))
                    txtChargeDescription.Text = Nz(r("ChargeDescription"))

                    ' Selects the combo item whose ID matches the stored GL code ID; a null
                    ' becomes 0 and matches the blank first item, and if nothing matches, the
                    ' current selection stays.
                    For Each item In cboChargeGLCode.Items
                        If item.ID = Nz(r("ChargeGLCodeID"), 0) Then
                            cboChargeGLCode.SelectedItem = item
                            Exit For
                        End If
                    Next item

                    For Each item In cboCostGLCode.Items
                        If item.ID = Nz(r("CostGLCodeID"), 0) Then
                            cboCostGLCode.SelectedItem = item
                            Exit For
                        End If
                    Next item
                    r = Nothing
                End If

                'Cause all of the form's controls to be either active/inactive
                'based on the current state of the form.
                UpdateUI()
            Catch oexc As Exception
                ' Passes the error to whoever set the property, after the Finally block disposes
                ' the DataSet.
                Throw oexc
            Finally
                If dset IsNot Nothing Then dset.Dispose()
                item = Nothing
            End Try
        End Set

    End Property

    Private Sub InitializeForm()
        Dim dset As DataSet
        Dim r As DataRow
        Dim objGLCodes As IGLCodes

        Try
            TFInitializeForm()

            objGLCodes = CType(pobjRemotingHelper.GetObject _
                        (System.Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes)

            dset = objGLCodes.GetGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "Charge")

            With cboChargeGLCode
                ' The blank entry with ID 0 lets the user choose no charge GL code, which OK
                ' treats as unmapped.
                .Items.Add(New ComboItem("", 0))
                For Each r In dset.Tables(0).Rows
                    .Items.Add(New ComboItem(Nz(r("GLCode")), Nz(r("GLCodeID"), 0)))
                Next r
            End With

            dset = objGLCodes.GetGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "Cost")

            With cboCostGLCode
                ' Same blank entry for the cost side, so either side can be left unmapped as long
                ' as the other one is set.
                .Items.Add(New ComboItem("", 0))
                For Each r In dset.Tables(0).Rows
                    .Items.Add(New ComboItem(Nz(r("GLCode")), Nz(r("GLCodeID"), 0)))
                Next r
            End With
        Catch oexc As Exception
            Throw oexc
        Finally
            r = Nothing
            If dset IsNot Nothing Then dset.Dispose()
            objGLCodes = Nothing
        End Try
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Modified = False
        ' Cancel closes a modal dialog without calling the save.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Public Overrides Sub UpdateUI()
        'Indicate whether or not changes will be cancelled or the form will be closed.
        lnkClose.Text = IIf(Modified, "Cancel", "Close")

        MyBase.UpdateUI()
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objItem As ComboItem

        Dim intChargeGLCodeID As Integer
        Dim intCostGLCodeID As Integer
        Dim objContacts As IContacts
        Try

            ' No selection is treated the same as the blank item, giving ID 0.
            If cboChargeGLCode.SelectedItem Is Nothing Then
                intChargeGLCodeID = 0
            Else
                objItem = CType(cboChargeGLCode.SelectedItem, ComboItem)
                intChargeGLCodeID = objItem.ID
            End If

            If cboCostGLCode.SelectedItem Is Nothing Then
                intCostGLCodeID = 0
            Else
                objItem = CType(cboCostGLCode.SelectedItem, ComboItem)
                intCostGLCodeID = objItem.ID
            End If

            ' The charge is checked first, so a missing charge is reported even when both GL codes
            ' are also blank.
            If mintChargeID = 0 Then Throw New Exception("Please enter a valid charge code.")
            ' At least one side must be mapped; for example, charge GL 0 with cost GL 5 passes,
            ' but 0 with 0 fails.
            If intCostGLCodeID = 0 And intChargeGLCodeID = 0 Then Throw New Exception("You must map to at least one GL code.")

            objContacts = CType(pobjRemotingHelper.GetObject _
              (System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)


            objContacts.SaveContactChargeGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactChargeGLCodeID, mintContactID, mintChargeID, intChargeGLCodeID, intCostGLCodeID, pobjUser.UserName)

            Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch oexc As Exception
            ' Errors are shown without setting DialogResult, so the dialog stays open and the user
            ' can correct the input.
            ShowErrorMsg(oexc, False)
        Finally

        End Try
    End Sub

    Private Sub txtChargeCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChargeCode.Validating
        Dim objLookups As ILookups
        Dim dset As DataSet

        Try

            ' A blank code clears the charge, which leaves mintChargeID at 0 so OK will reject the
            ' form.
            If txtChargeCode.Text.Trim = "" Then
                txtChargeDescription.Text = ""
                mintChargeID = 0
            Else
                objLookups = CType(pobjRemotingHelper.GetObject _
          (System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

                dset = objLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, txtChargeCode.Text.Trim)

                ' The code must match exactly one charge; a lookup that is missing or ambiguous is
                ' an error.
                If dset.Tables(0).Rows.Count <> 1 Then
                    Throw New Exception("Invalid charge code.")
                End If
                mintChargeID = Nz(dset.Tables(0).Rows(0)("ChargeID"))
                txtChargeDescription.Text = Nz(dset.Tables(0).Rows(0)("ChargeDescription"))
            End If
        Catch oexc As Exception
            ShowErrorMsg(oexc, False)
            ' Cancelling validation keeps focus in the charge code box, and mintChargeID keeps
            ' whatever value it had before this lookup.
            e.Cancel = True
        End Try
    End Sub
End Class
