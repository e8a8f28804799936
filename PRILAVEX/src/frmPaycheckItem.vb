Option Compare Text

Imports BridaLin
Imports BridaLin.ClientObjects

Public Class frmPaycheckItem
    Inherits frmTFBase

    '*************************************************
    'The object variables
    '*************************************************
    Private mobjLoad As clsLoad

    '*************************************************
    'The main storage variable
    '*************************************************
    Private mintPaycheckItemID As Integer
    Private mintEmployeeID As Integer
    Private mintLoadID As Integer
    Private mintPaycheckID As Integer
    Private mbEmployeeIDModified As Boolean

    'Extra fields loaded from employee record to help calculate pay amounts
    Private mstrPayType As String
    Private mdecPayRate1 As Decimal
    Private mdecPayRate2 As Decimal
    Private mdecPerDiemRate As Decimal
    Private mdecStopRate As Decimal

    '*************************************************
    'The class constructor
    '*************************************************
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Initialize form controls and variables
        Call InitializeForm()
    End Sub


    '*************************************************
    'The default system stuff
    '*************************************************

    Public Property PaycheckItemID() As Integer
        Get
            PaycheckItemID = mintPaycheckItemID
        End Get
        Set(ByVal Value As Integer)
            Dim rsData As DataSet
            Dim objItem As ComboItem
            Dim bPopulating As Boolean
            Dim drItem As DataRow

            Try
                'Save populating flag and set to true so UI is not updated
                bPopulating = Populating
                ' Populating stays True while the controls are filled, so the TextChanged and
                ' SelectedIndexChanged handlers do not recalculate the amount partway through
                ' loading.
                Populating = True

                ' A new item takes its load from mobjLoad, so SetLoadObject must be called before
                ' this property is set. Otherwise mobjLoad is Nothing here.
                If Value = 0 Then
                    'Blank pay item record

                    mintLoadID = mobjLoad.LoadID
                    mintPaycheckID = 0
                    mintEmployeeID = 0

                Else
                    'Existing pay item

                    'Load paycheck item record from DB
                    rsData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin")), IEmployees).GetPaycheckItems(pRequestSettings, _
                     pobjUser.CompanyID, pobjUser.SubscriberID, Value, 0, 0, 0, False, pobjUser.UserName)

                    'Make sure record was retrieved
                    If rsData.Tables(0).Rows.Count <> 1 Then
                        ' Exactly one row is accepted. Zero rows or duplicate rows both fail.
                        Throw New Exception("Pay item not found.")
                    End If

                    drItem = rsData.Tables(0).Rows(0)

                    'Retrieve values from the DB
                    mintEmployeeID = CInt(Nz(drItem("EmployeeID"), 0))
                    tfdecEmployeeID.Value = mintEmployeeID
                    txtEmployeeName.Text = Nz(drItem("EmployeeName"))
                    mintLoadID = CInt(Nz(drItem("LoadID"), 0))
                    mintPaycheckID = CInt(Nz(drItem("PaycheckID"), 0))

                    'Set selected value for combo boxes
                    For Each objItem In cboPaycheckItemType.Items
                        ' If no type matches, the combo keeps the first type that SetLoadObject
                        ' selected.
                        If objItem.ID = Nz(drItem("PaycheckItemTypeID"), 0) Then
                            cboPaycheckItemType.SelectedItem = objItem
                            Exit For
                        End If
                    Next objItem
                    ' If no unit matches, the blank entry stays selected, and Ok will then refuse
                    ' to save until a unit is chosen.
                    For Each objItem In cboItemUnits.Items
                        If objItem.Value = Nz(drItem("ItemUnits")) Then
                            cboItemUnits.SelectedItem = objItem
                            Exit For
                        End If
                    Next objItem
                    tfdecItemUnitQuantity.Value = Nz(drItem("ItemUnitQuantity"), 0)
                    tfdecItemUnitAmount.Value = Nz(drItem("ItemUnitAmount"), 0)
                    tfdecItemAmount.Value = Nz(drItem("ItemAmount"), 0)
                    txtItemComments.Text = Nz(drItem("ItemComments"))
                    For Each objItem In cboGLCode.Items
                        If objItem.ID = Nz(drItem("GLCodeID"), 0) Then
                            cboGLCode.SelectedItem = objItem
                            Exit For
                        End If
                    Next objItem

                    drItem = Nothing
                End If

                'Save the selected object ID value
                mintPaycheckItemID = Value

                'Set modified flags
                mbEmployeeIDModified = False
                ' The loaded values count as unchanged, so Ok stays disabled until the user edits
                ' something.
                Modified = False

                'Set read only status if appropriate
                IsReadOnly = (mintPaycheckID <> 0)

            Catch e As Exception

                Throw e

            Finally
                'Clean up object
                If Not rsData Is Nothing Then rsData.Dispose()
                objItem = Nothing
                ' Restore the caller's flag rather than setting False, so a caller that is itself
                ' populating is not switched off early.
                Populating = bPopulating

                'Update the user interface
                Call UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Errors here are shown to the user and not thrown. The ID box goes back to the last valid
    ''' employee.
    ''' </summary>
    Public Property EmployeeID() As Integer
        Get
            EmployeeID = mintEmployeeID
        End Get
        Set(ByVal Value As Integer)
            Dim rsData As DataSet
            Dim drEmp As DataRow
            Dim bPopulating As Boolean

            Try
                'Save populating flag and set to true so UI is not updated
                bPopulating = Populating
                Populating = True

                'Blank employee
                If Value = 0 Then
                    'Save the modified flag
                    If mintEmployeeID <> Value Then Modified = True

                    mintEmployeeID = 0
                    tfdecEmployeeID.Value = 0
                    txtEmployeeName.Text = ""

                    ' Exit Property still runs the Finally block, so Populating is restored and
                    ' the UI is updated.
                    Exit Property
                End If

                'Load employee from DB
                rsData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin")), IEmployees).GetEmployee( _
                 pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)
                If rsData.Tables(0).Rows.Count = 0 Then Throw New Exception("Invalid Employee ID.")
                drEmp = rsData.Tables(0).Rows(0)

                'Store new employee ID and update text value
                If mintEmployeeID <> Value Then Modified = True
                mintEmployeeID = Value
                tfdecEmployeeID.Value = Value
                txtEmployeeName.Text = Nz(drEmp("EmployeeName"))

                'Load pay fields from driver record if it exists
                If rsData.Tables("Drivers").Rows.Count = 1 Then
                    mstrPayType = Nz(rsData.Tables("Drivers").Rows(0).Item("PayType"))
                    mdecPayRate1 = Nz(rsData.Tables("Drivers").Rows(0).Item("PayRate1"), 0)
                    mdecPayRate2 = Nz(rsData.Tables("Drivers").Rows(0).Item("PayRate2"), 0)
                    mdecPerDiemRate = Nz(rsData.Tables("Drivers").Rows(0).Item("PerDiemRate"), 0)
                    mdecStopRate = Nz(rsData.Tables("Drivers").Rows(0).Item("StopRate"), 0)
                End If

            Catch e As Exception

                'On error restore field value and show message
                tfdecEmployeeID.Value = mintEmployeeID
                Call ShowErrorMsg(e, False)

            Finally
                'Clean up object
                If Not rsData Is Nothing Then rsData.Dispose()
                drEmp = Nothing

                Populating = bPopulating
                Call UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Fills the three combos and keeps the load reference. Call this before setting
    ''' PaycheckItemID, because that setter matches saved IDs against these lists.
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As clsLoad)
        Dim dtTypes As DataTable
        Dim drRow As DataRow
        Dim objItem As ComboItem
        Dim intGLCodeID As Integer
        Dim bFound As Boolean

        'This procedure will be called once when the form object is created
        'to pass the load object into the form for prefercnes, units, etc
        Try
            'Save reference to load object
            mobjLoad = objLoad

            'Populate paycheck item types
            dtTypes = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetPaycheckItemTypes(pRequestSettings).Tables(0)
            With cboPaycheckItemType
                .Items.Clear()
                bFound = False
                For Each drRow In dtTypes.Rows
                    objItem = New ComboItem(Nz(drRow("PaycheckItemType")), CInt(drRow("PaycheckItemTypeID")))
                    .Items.Add(objItem)
                Next drRow
                ' The first type is preselected, so a new item always has a pay type unless the
                ' lookup is empty.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With

            'Populate units
            dtTypes = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetRateTypes( _
             pRequestSettings, Nz(mobjLoad.LoadDataRow("SystemOfMeasurement"))).Tables(0)
            With cboItemUnits
                .Items.Clear()
                ' The blank first entry means no unit is chosen by default, and Ok rejects a blank
                ' unit.
                .Items.Add(New ComboItem(""))
                For Each drRow In dtTypes.Rows
                    ' Rate types whose description begins with "%" are never offered as pay units.
                    If Not drRow("RateTypeDescription").ToString.StartsWith("%") Then
                        .Items.Add(New ComboItem(drRow("RateTypeDescription").ToString))
                    End If
                Next drRow
                .SelectedIndex = 0
            End With

            'Get all GL codes
            dtTypes = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes).GetGLCodes( _
             pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            ' Preferences are keyed by "K" plus the load type, so LoadTypeID 3 reads key "K3".
            intGLCodeID = CType(pobjUser.LoadTypePreferences("K" & mobjLoad.LoadDataRow("LoadTypeID")), clsUserLoadTypePreference).DefaultCostInvoiceGLCodeID
            'Select the item with this ID or "None" if not found
            With cboGLCode
                .Items.Clear()
                ' The blank entry carries ID 0, which is the same value saved when no GL code is
                ' selected.
                .Items.Add(New ComboItem("", 0))
                bFound = False
                For Each drRow In dtTypes.Rows
                    ' Only GL codes of the Cost invoice type are listed.
                    If Nz(drRow("LoadInvoiceType")) = "Cost" Then
                        objItem = New ComboItem(Nz(drRow("GLCode")), CInt(drRow("GLCodeID")))
                        .Items.Add(objItem)
                        If objItem.ID = intGLCodeID Then
                            cboGLCode.SelectedItem = objItem
                            bFound = True
                        End If
                    End If
                Next drRow
                ' If the default cost GL code is not among the Cost codes, fall back to the blank
                ' entry.
                If Not bFound Then cboGLCode.SelectedIndex = 0
            End With

        Catch e As Exception
            Throw (e)

        Finally
            If Not dtTypes Is Nothing Then dtTypes.Dispose()
            drRow = Nothing
            objItem = Nothing
        End Try
    End Sub


    '*************************************************
    'The form specific procedures
    '*************************************************

    Private Sub InitializeForm()
        Try
            'Call the base form initialization
            Call TFInitializeForm()

        Catch e As Exception
            'Ignore any errors
        End Try
    End Sub

    Public Overrides Sub UpdateUI()
        'Call base form function for most of the stuff
        Call MyBase.UpdateUI()
        ' Ok is only usable once something has changed.
        lnkOk.Enabled = Modified

    End Sub

    Private Sub tfdecEmployeeID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecEmployeeID.Enter
        ' The flag is reset on every entry, so leaving the box without typing does not query the
        ' employee again.
        mbEmployeeIDModified = False
    End Sub

    Private Sub tfdecEmployeeID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecEmployeeID.Leave
        Dim intID As Integer

        Try
            'If no modifications made then exit
            If Not mbEmployeeIDModified Then Exit Sub

            'The object ID will already be in the spot if leaving field because 
            'lookup lbl click forces a leave event before showing lookup form
            intID = CInt(tfdecEmployeeID.Value)

            'Get the object
            EmployeeID = intID

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub tfdecEmployeeID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecEmployeeID.TextChanged
        ' Setting Value from code also raises this event. The Enter reset keeps that from
        ' triggering a lookup by itself.
        mbEmployeeIDModified = True
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objEmployees As IEmployees
        Dim intGLCodeID As Integer

        Try
            'Validate entries
            If mintEmployeeID = 0 Then Throw New Exception("Please specify an employee.")
            If cboPaycheckItemType.Text = "" Then Throw New Exception("Please select a pay type.")
            If cboItemUnits.Text = "" Then Throw New Exception("Please select pay unit type.")

            'Retrieve a cost to use for this pay item if entered
            If cboGLCode.SelectedItem Is Nothing Then
                intGLCodeID = 0
            Else
                intGLCodeID = CType(cboGLCode.SelectedItem, ComboItem).ID
            End If

            'Save the record
            objEmployees = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin")), IEmployees)
            ' The returned ID replaces the stored one, so PaycheckItemID reports the saved item
            ' after the dialog closes.
            mintPaycheckItemID = objEmployees.SavePaycheckItem(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                mintPaycheckItemID, mintEmployeeID, CType(cboPaycheckItemType.SelectedItem, ComboItem).ID, mintLoadID, _
                cboItemUnits.Text, tfdecItemUnitQuantity.Value, tfdecItemUnitAmount.Value, tfdecItemAmount.Value, _
                txtItemComments.Text.Trim, intGLCodeID, pobjUser.UserName)

            'Set modified flags
            Modified = False

            'Close the form with OK result
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            Call UpdateUI()
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        'Close the form with Cancel result
        Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Runs when the rate, the quantity or the units change. It is skipped while Populating, so the
    ''' ItemAmount loaded from the record is shown as stored and is not recalculated. Each later
    ''' user edit replaces it with the calculated amount.
    ''' </summary>
    Private Sub UpdatePayAmount(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tfdecItemUnitAmount.TextChanged, tfdecItemUnitQuantity.TextChanged, cboItemUnits.SelectedIndexChanged
        'Calculate extended amount
        If Not Populating Then tfdecItemAmount.Value = clsDataFunctions.CalculateChargeAmount(tfdecItemUnitAmount.Value, tfdecItemUnitQuantity.Value, cboItemUnits.Text, "", Nothing, pintCurrencyPrecision)
    End Sub

    Private Sub lnkGetEmployee_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetEmployee.LinkClicked
        Dim frmSearch As frmEmployeeSearch

        Try
            '*** Create search form and point its return form back to this form
            frmSearch = New frmEmployeeSearch
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            If frmSearch IsNot Nothing Then frmSearch.Dispose()

        End Try
    End Sub

End Class
