' Edits one rate base record: a carrier contact, a rate base type, a description or an entry
' picked from a type-specific lookup list, and a version date, all read and written through
' remoting interfaces. Loading a record goes through the RateBaseID setter. That setter selects
' the type, which runs the type handler to fill the lookup combo and set AgentContactID, and then
' fills the carrier, the date and the lookup entry. The shared Populating flag silences the event
' handlers and UpdateUI while fields are set from code. Saving validates the fields, calls the
' server and then reloads through RateBaseID. Option Compare Text makes every string comparison
' here case-insensitive, so "manual" matches "Manual".
Option Compare Text

Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports BridaLin

Public Class frmRateBase
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Set to "Agent" only by the contact search link; the ContactID setter applies the value it
    ''' receives only while this holds "Agent".
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' Zero means the record has not been saved; this enables Delete, Edit Rates and the
    ''' close-on-cancel path.
    ''' </summary>
    Private mintRateBaseID As Integer
    ''' <summary>
    ''' Holds -1 when the type uses a lookup list and the carrier is "N/A", 0 when no carrier is
    ''' set, and otherwise a contact ID; SaveRateBase refuses 0.
    ''' </summary>
    Private mintAgentContactID As Integer
    ''' <summary>
    ''' Becomes true only when the user types in the agent code box; it is cleared on Enter and
    ''' after Leave, so Leave looks the code up only after a real edit during that focus visit.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' The type whose entries are currently in cboCzarRateBases, so selecting the same type again
    ''' skips the server fetch.
    ''' </summary>
    Private mstrCzarRateBaseType As String
    Private mstrAgentContactSCACCode As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        InitializeForm()
    End Sub

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Rate Bases"
        End Get
    End Property

    ''' <summary>
    ''' Receives a picked contact. It marks the form modified in every case, but stores the value as
    ''' the carrier only when the last search was opened for an agent.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Modified = True

            If mstrContactType = "Agent" Then
                AgentContactID = Value
            End If

            UpdateUI()
        End Set
    End Property

    Public Property RateBaseID() As Integer
        Get
            RateBaseID = mintRateBaseID
        End Get
        Set(ByVal Value As Integer)
            Dim objRateBases As BridaLin.IRateBases
            Dim rwRateBase As DataRow
            Dim tblRateBase As DataTable
            Dim i As Integer, bMatchFound As Boolean

            Try
                ' Keeps handlers quiet while fields load. The Exit Property below still runs the
                ' Finally block, which resets the flag and refreshes the UI.
                Populating = True

                If Value = 0 Then
                    mintAgentContactID = 0
                    mintRateBaseID = 0

                    ClearFields(Me)

                    Exit Property
                End If

                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                objRateBases = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases)
                tblRateBase = objRateBases.GetRateBase(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

                ' An empty result is reported through the Catch block, and mintRateBaseID keeps
                ' its previous value.
                If tblRateBase.Rows.Count = 0 Then Throw New System.Exception("Rate base record not found.")

                rwRateBase = tblRateBase.Rows(0)

                mintRateBaseID = Value

                bMatchFound = False

                For i = 0 To cboRateBaseType.Items.Count - 1
                    If cboRateBaseType.Items(i) = Nz(rwRateBase("RateBaseType")) Then
                        ' Populating is briefly cleared so that
                        ' cboRateBaseType_SelectedIndexChanged runs, loading the lookup list and
                        ' setting the carrier for this type.
                        Populating = False
                        cboRateBaseType.SelectedIndex = i
                        ' The type handler can rewrite the agent code text while Populating is
                        ' false, which would set the edit flag; clearing it here stops a false
                        ' lookup on Leave.
                        mbAgentCodeModified = False
                        Populating = True
                        Application.DoEvents()
                        bMatchFound = True
                        Exit For
                    End If
                Next

                If Not bMatchFound Then
                    ' Populating is still true here, so the type handler exits early and the
                    ' lookup list is not reloaded for the fallback type.
                    cboRateBaseType.SelectedIndex = 0
                End If

                ' Runs after the type is selected so that the stored carrier replaces the -1 or 0
                ' that the type handler set.
                AgentContactID = Nz(rwRateBase("AgentContactID"), 0)
                ' The date is set before the lookup match, because the match below compares each
                ' entry's date with this control.
                datRateBaseDate.IntValue = rwRateBase("RateBaseDateInt")

                If cboRateBaseType.Text <> "Manual" And cboRateBaseType.Text <> "Web" Then
                    bMatchFound = False

                    Dim oItem As CzarComboItem
                    For i = 0 To cboCzarRateBases.Items.Count - 1
                        oItem = CType(cboCzarRateBases.Items(i), CzarComboItem)
                        ' An entry matches only when both its name and its date equal the stored
                        ' record; for example, the same name with a different version date does
                        ' not match.
                        If oItem.RateBaseName = Nz(rwRateBase("RateBaseDescription")) And oItem.RateBaseDate = datRateBaseDate.Value Then
                            ' Populating is cleared so the lookup handler copies the matched
                            ' entry's date into the date control.
                            Populating = False
                            cboCzarRateBases.SelectedIndex = i
                            Populating = True
                            Application.DoEvents()
                            bMatchFound = True
                            Exit For
                        End If
                        oItem = Nothing
                    Next

                    If Not bMatchFound Then
                        cboCzarRateBases.SelectedIndex = 0
                    End If
                Else
                    txtRateBaseDescription.Text = Nz(rwRateBase("RateBaseDescription"))
                End If

                Modified = False
                DeadScreen = False
                UpdateUI()
                txtAgentCode.Focus()

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                Cursor.Current = System.Windows.Forms.Cursors.Default
                rwRateBase = Nothing
                ' The table is Nothing if the fetch threw before assigning it.
                If tblRateBase IsNot Nothing Then tblRateBase.Dispose()
                Populating = False
                UpdateUI()
            End Try
        End Set
    End Property


    Public Property AgentContactID() As Integer
        Get
            AgentContactID = mintAgentContactID
        End Get
        Set(ByVal Value As Integer)
            Dim oContacts As BridaLin.IContacts
            Dim dtContact As DataTable
            Dim bCancel As Boolean

            Try
                ' Captures the caller's Populating value. The early -1 and 0 exits still run
                ' Finally, which restores this value unchanged.
                bCancel = Populating
                If Value = -1 Then
                    mintAgentContactID = -1
                    ' In UpdateUI, -1 makes the code box read-only and disables the search link.
                    txtAgentCode.Text = "N/A"
                    txtAgentName.Text = "N/A"
                    Exit Property
                ElseIf Value = 0 Then
                    mintAgentContactID = 0
                    txtAgentCode.Text = ""
                    txtAgentName.Text = ""
                    Exit Property
                End If

                oContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                dtContact = oContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                ' The caller's flag is captured again before being forced true, so writing the
                ' code text below does not count as a user edit; Finally restores it.
                bCancel = Populating
                Populating = True

                ' An ID the server does not return is treated as no carrier, which leaves the
                ' fields blank.
                If dtContact.Rows.Count = 0 Then
                    mintAgentContactID = 0
                Else
                    mintAgentContactID = Value
                End If

                If mintAgentContactID = 0 Then
                    txtAgentCode.Text = ""
                    txtAgentName.Text = ""
                Else
                    txtAgentCode.Text = dtContact.Rows(0)("ContactCode")
                    txtAgentName.Text = Nz(dtContact.Rows(0)("ContactName"))
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                Populating = bCancel
                If dtContact IsNot Nothing Then dtContact.Dispose()
                UpdateUI()
            End Try
        End Set
    End Property

    Protected Sub txtAgentCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.TextChanged
        ' Only edits made while no code is populating count as user changes.
        If Not Populating Then mbAgentCodeModified = True
    End Sub

    Public Function NewRateBase() As Boolean
        Try
            ClearFields(Me)

            ' Setting zero clears the fields and resets both IDs through the RateBaseID setter.
            RateBaseID = 0

            DeadScreen = False

            AddNew = True
            Modified = True
            UpdateUI()
            txtAgentCode.Focus()

        Catch ex As Exception
            DeadScreen = True
            ShowErrorMsg(ex, False)

        Finally
            UpdateUI()
        End Try
    End Function

    Public Sub OpenRateBase()
        Dim oForm As frmRateBaseSearch

        Try
            If Modified Then
                If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            ' An open search form is reused if one exists. ReturnForm lets it hand the selection
            ' back to this form, and it is shown modally over the main window.
            oForm = CType(Forms.Find("frmRateBaseSearch"), frmRateBaseSearch)
            If oForm Is Nothing Then oForm = New frmRateBaseSearch

            oForm.Visible = False
            oForm.ReturnForm = Me
            oForm.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub SaveRateBase()
        Dim intRateBaseID As Integer
        Dim strRateBase As String
        Dim objRateBases As IRateBases

        Try
            If mintAgentContactID = 0 Then
                Throw New System.Exception("Please specify a carrier.")
            End If

            ' Manual and Web rate bases use free text; every other type takes its name from the
            ' selected lookup entry.
            If cboRateBaseType.Text = "Manual" Or cboRateBaseType.Text = "Web" Then
                strRateBase = Trim(txtRateBaseDescription.Text)
                If strRateBase = "" Then
                    Throw New System.Exception("Please enter a description for this rate base.")
                End If
            Else
                ' The placeholder at index 0 has an empty name, so leaving it selected raises the
                ' prompt below.
                strRateBase = CType(cboCzarRateBases.SelectedItem, CzarComboItem).RateBaseName

                If strRateBase = "" Then
                    Throw New System.Exception("Please select a " & cboRateBaseType.SelectedItem.ToString & " rate base.")
                End If
            End If

            ' The date is required only while its control is enabled, which UpdateUI allows only
            ' for the Manual type.
            If (datRateBaseDate.Value = Nothing) And datRateBaseDate.Enabled Then
                Throw New System.Exception("Please enter a valid version date for this rate base.")
            End If

            objRateBases = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases)

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intRateBaseID = objRateBases.SaveRateBase(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateBaseID, mintAgentContactID, strRateBase, datRateBaseDate.IntValue, cboRateBaseType.Text, "", "", "", pobjUser.UserName)

            mintRateBaseID = intRateBaseID
            ' Reloading through the setter refreshes every field from the server and leaves the
            ' form unmodified.
            RateBaseID = mintRateBaseID

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Public Sub DeleteRateBase()
        Dim objRateBases As BridaLin.IRateBases

        Try
            If MsgBox("Are you sure you want to delete this rate base?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            objRateBases = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases)

            ' When the server returns false nothing changes and the record stays on screen.
            If objRateBases.DeleteRateBase(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateBaseID, pobjUser.UserName) = True Then
                RateBaseID = 0
                DeadScreen = True
                Modified = False
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
            UpdateUI()
        End Try
    End Sub

    Public Sub CancelRateBase()
        ' An unsaved new record has nothing to revert to, so the form closes; otherwise the stored
        ' record is reloaded, which discards the edits.
        If mintRateBaseID = 0 Then
            Me.Close()
        Else
            Modified = False
            RateBaseID = mintRateBaseID
            UpdateUI()
        End If
    End Sub

    Public Overrides Sub UpdateUI()
        Try
            ' Skipped while fields load, which is why the loaders call UpdateUI again after
            ' clearing Populating.
            If Populating Then Exit Sub

            With pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", mintRateBaseID <> 0 And Not IsReadOnly)
            End With

            If cboRateBaseType.SelectedItem Is Nothing Then
                lnkEditRates.Enabled = False
            Else
                ' Rates can be edited only for a saved, unmodified Manual record on a live screen.
                lnkEditRates.Enabled = cboRateBaseType.SelectedItem.ToString = "Manual" And mintRateBaseID <> 0 And Not Modified And Not DeadScreen
            End If

            SetControlReadOnly(txtAgentCode, mintAgentContactID = -1)
            lnkGetAgentCode.Enabled = (Not txtAgentCode.ReadOnly) And Not DeadScreen

            ' The lookup combo and the free-text description swap places by type. The date is
            ' editable only for Manual, because for the other types it comes from the chosen
            ' lookup entry.
            cboCzarRateBases.Visible = (cboRateBaseType.Text <> "Manual" And cboRateBaseType.Text <> "Web" And Not DeadScreen)
            txtRateBaseDescription.Visible = ((cboRateBaseType.Text = "Manual" Or cboRateBaseType.Text = "Web") And Not DeadScreen)
            datRateBaseDate.Enabled = (cboRateBaseType.Text = "Manual" And Not DeadScreen)

            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    Private Sub InitializeForm()
        Dim tblRateBaseTypes As DataTable
        Dim rwRateBaseType As DataRow
        Dim objRateBases As BridaLin.IRateBases

        Try
            TFInitializeForm()

            Populating = True

            objRateBases = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases)
            ' The type list uses the search-context subscriber, while record reads and writes use
            ' SubscriberID.
            tblRateBaseTypes = objRateBases.GetRateBaseTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, False).Tables(0)

            For Each rwRateBaseType In tblRateBaseTypes.Rows
                cboRateBaseType.Items.Add(rwRateBaseType("RateBaseType"))
            Next rwRateBaseType

            mstrCzarRateBaseType = ""

            mintRateBaseID = 0
            mintAgentContactID = 0
            mbAgentCodeModified = False

            datRateBaseDate.Height = 19

            ClearFields(Me)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Populating = False
            Modified = False
            ' The form starts disabled until a record is opened or a new one is begun.
            DeadScreen = True
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkGetContactCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked
        Dim oContactSearch As frmContactSearch

        Try
            oContactSearch = New frmContactSearch
            ' The sender name is resolved late-bound. Only the agent link sets mstrContactType,
            ' which the ContactID setter checks.
            If sender.name = "lnkGetAgentCode" Then
                mstrContactType = "Agent"
                oContactSearch.ContactType = "Agent"
                oContactSearch.ContactCode = txtAgentCode.Text
            End If
            oContactSearch.ReturnForm = Me
            oContactSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            oContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub txtAgentCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Enter
        ' Starts each focus visit with no pending edit.
        mbAgentCodeModified = False
    End Sub

    Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave
        Dim objContacts As IContacts
        Dim tblContact As DataTable

        Try
            If mbAgentCodeModified Then
                If Trim(txtAgentCode.Text) = "" Then
                    ' Clearing the code through the setter also clears the name.
                    AgentContactID = 0
                Else
                    objContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                    tblContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)

                    If tblContact.Rows.Count = 0 Then
                        ' An unknown code blanks both boxes and returns focus for another try.
                        MsgBox("Invalid contact code.", vbOKOnly, pstrMsgBoxTitle)
                        txtAgentCode.Text = ""
                        txtAgentName.Text = ""
                        mintAgentContactID = 0
                        txtAgentCode.Focus()
                    Else
                        ' The setter fetches the contact again by ID and fills in the canonical
                        ' code and name.
                        Me.AgentContactID = tblContact.Rows(0)("ContactID")
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            ' Writing the text above with Populating false sets the flag again, so it is cleared
            ' here to avoid a stale lookup on the next Leave.
            mbAgentCodeModified = False
            If tblContact IsNot Nothing Then tblContact.Dispose()
        End Try
    End Sub

    Private Sub lnkEditRates_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditRates.LinkClicked
        Dim oRateBase As frmRateBaseRates

        Try
            ' Opens the rates editor for the current record as a non-modal MDI child.
            oRateBase = New frmRateBaseRates
            oRateBase.RateBaseID = mintRateBaseID
            oRateBase.MdiParent = pfrmMDIMain
            oRateBase.Show()

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    Private Sub cboCzarRateBases_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCzarRateBases.SelectedIndexChanged
        If Populating Then Exit Sub

        ' Copies the picked entry's date into the date control; for the placeholder entry this is
        ' the zero Date value.
        datRateBaseDate.Value = CType(cboCzarRateBases.SelectedItem, CzarComboItem).RateBaseDate
    End Sub

    Friend Overrides Property DeadScreen() As Boolean
        Get
            Return MyBase.DeadScreen
        End Get
        Set(ByVal Value As Boolean)
            MyBase.DeadScreen = Value
            ' Enables or disables every control in step with the flag.
            SetControlsEnabled(Me, Not MyBase.DeadScreen)
        End Set
    End Property

    Private Sub cboRateBaseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRateBaseType.SelectedIndexChanged
        Dim objRateBases As ILookups
        Dim tblRateBases As DataTable
        Dim rwRateBases As DataRow
        Dim strType As String
        ' This local Date hides the form's date control of the same name inside this method.
        Dim datRateBaseDate As Date

        Try
            If Populating Then Exit Sub

            strType = cboRateBaseType.SelectedItem.ToString

            If strType = "Manual" Or strType = "Web" Then
                ' Manual and Web need a real carrier, so "N/A" (-1) becomes empty. Any other value
                ' is reapplied, which fetches the contact again and refreshes its fields.
                If mintAgentContactID = -1 Then
                    AgentContactID = 0
                Else
                    AgentContactID = mintAgentContactID
                End If

            Else
                ' Lookup-list types have no carrier, so the fields show "N/A".
                AgentContactID = -1

                If strType = mstrCzarRateBaseType Then
                    ' The list for this type is already loaded, so only the selection is reset to
                    ' the placeholder.
                    cboCzarRateBases.SelectedIndex = 0
                    Exit Sub
                End If

                mstrCzarRateBaseType = strType

                objRateBases = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)
                tblRateBases = objRateBases.GetCzarRateBases(pRequestSettings, mstrCzarRateBaseType).Tables(0)

                cboCzarRateBases.Items.Clear()
                ' A placeholder with ID 0, an empty name and the zero Date always sits at index 0.
                ' Save relies on its empty name to detect that nothing was picked.
                cboCzarRateBases.Items.Add(New CzarComboItem(0, "", "", #12:00:00 AM#))

                For Each rwRateBases In tblRateBases.Rows
                    ' A missing date in the lookup table becomes the zero Date value.
                    If IsDBNull(rwRateBases("CzarRateBaseDateInt")) Then
                        datRateBaseDate = Nothing
                    Else
                        datRateBaseDate = ConvertIntegerToDate(CType(rwRateBases("CzarRateBaseDateInt"), Integer))
                    End If

                    cboCzarRateBases.Items.Add(New CzarComboItem(CType(rwRateBases("CzarRateBaseID"), Integer), Nz(rwRateBases("CzarRateBaseName")), Nz(rwRateBases("CzarRateBaseType")), datRateBaseDate))
                Next rwRateBases

                ' With Populating false, this fires the lookup handler, which copies the
                ' placeholder's zero date into the date control.
                cboCzarRateBases.SelectedIndex = 0
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If tblRateBases IsNot Nothing Then tblRateBases.Dispose()
            rwRateBases = Nothing
            UpdateUI()
        End Try
    End Sub


End Class
