' Searches rate bases by agent contact, description, version date and type, and lists the results.
' The agent is resolved either by typing a code, which is looked up when the box loses focus, or
' through a contact search dialog; both routes end in the ContactID setter, which stores the ID
' that Find sends to the service. Activating a row, or pressing Enter on a selection, opens the
' rate base in its own MDI child form. When ReturnForm is set, it instead passes the ID back to
' that form and closes with OK. The Modified flag decides whether Enter runs Find, and Option
' Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class frmRateBaseSearch
    Inherits frmTFBase
    ''' <summary>
    ''' Records which lookup the next ContactID assignment belongs to; the setter only acts on
    ''' "Agent", so "BillTo" is recorded but changes no fields.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' Agent contact ID passed to FindRateBases; it is 0 when no agent is chosen or the typed code
    ''' was invalid.
    ''' </summary>
    Private mintAgentContactID As Integer
    ''' <summary>
    ''' Set by typing in the agent code box and cleared on Enter and after Leave, so Leave only
    ''' repeats the lookup when the user actually changed the text.
    ''' </summary>
    Private mbAgentCodeModified As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeForm()
    End Sub

    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim dtb As DataTable

            Try
                Cursor.Current = Windows.Forms.Cursors.WaitCursor

                ' A nonzero Integer converts to True, so an ID of 0 skips the lookup and just
                ' clears the agent.
                If Value Then
                    dtb = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    If dtb.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", , pstrMsgBoxTitle)
                        ' Falling back to 0 sends the Agent branch to the clearing path, so it
                        ' never reads row 0 of an empty table.
                        Value = 0
                    End If
                End If

                ' For other contact types the fields are left alone, but the Finally block still
                ' marks the form modified.
                If mstrContactType = "Agent" Then
                    mintAgentContactID = Value
                    If mintAgentContactID = 0 Then
                        txtAgentCode.Text = ""
                        txtAgentName.Text = ""
                    Else
                        txtAgentCode.Text = Nz(dtb.Rows(0).Item("ContactCode"))
                        txtAgentName.Text = Nz(dtb.Rows(0).Item("ContactName"))
                    End If
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                If Not dtb Is Nothing Then dtb.Dispose()
                ' Runs even after an error, so Find becomes the accept button again whenever a
                ' contact assignment is attempted.
                Modified = True
                UpdateUI()
                Cursor.Current = Windows.Forms.Cursors.Default
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Clears and rebuilds the columns, keyed by result field names; the version date column uses
    ''' the "TFDateInt" format for integer dates.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        With tflvwRateBases
            .TFClear()
            .TFAddColumn("AgentContactName", "Carrier", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("RateBaseDescription", "Description", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("RateBaseType", "Type", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("RateBaseDateInt", "Version Date", 120, HorizontalAlignment.Center, "TFDateInt")
        End With

    End Sub

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        ' Enter triggers Find only while the criteria are marked changed; a search that returns
        ' rows clears that.
        Me.AcceptButton = IIf(Modified, lnkFind, Nothing)
        ' Cancel only makes sense when this form was opened to pick a rate base for another form.
        Me.lnkCancel.Visible = (ReturnForm IsNot Nothing)

    End Sub
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked
        Dim frm As frmContactSearch

        Try
            frm = New frmContactSearch
            With frm
                .ReturnForm = Me

                ' The handler is wired only to lnkGetAgentCode, so in practice this branch sets
                ' the type to "Agent".
                If sender.name = "lnkGetAgentCode" Then
                    .ContactType = "Agent"
                    ' Set before the modal dialog opens, so any ContactID assignment made while it
                    ' is shown is treated as an agent.
                    mstrContactType = "Agent"
                ElseIf sender.name = "lnkGetBillToCode" Then
                    .ContactType = "BillTo"
                    mstrContactType = "BillTo"
                End If

                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            ' ShowDialog does not dispose the form, so it is released here after it closes.
            If Not frm Is Nothing Then frm.Dispose()
            UpdateUI()
        End Try

    End Sub

    Private Sub lnkFind_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim dtb As DataTable

        Try
            Cursor.Current = Cursors.WaitCursor

            ' The empty first item of the type combo is sent as an empty string; the date goes as
            ' its integer form.
            dtb = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), BridaLin.IRateBases).FindRateBases(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID, txtRateBaseDescription.Text, CInt(datRateBaseDate.IntValue), cboRateBaseType.Text).Tables(0)

            With tflvwRateBases
                SetupColumnHeaders()
                ' Columns are rebuilt before each load; RateBaseID is the key column, and
                ' OpenRateBase reads the ID back from each item's Tag.
                .SetDataTable(dtb, "RateBaseID")
            End With

            If tflvwRateBases.Items.Count > 0 Then
                tflvwRateBases.Items(0).Selected = True
                tflvwRateBases.Focus()
                ' Modified is cleared only when rows came back, so after an empty result Enter
                ' still runs Find.
                Modified = False
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not dtb Is Nothing Then dtb.Dispose()
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try

    End Sub

    Private Sub InitializeForm()
        Dim dtb As DataTable
        Dim drw As DataRow

        Try
            TFInitializeForm()
            Cursor.Current = Cursors.WaitCursor

            Width = (552)
            Height = (376)

            Modified = False
            mstrContactType = ""
            mintAgentContactID = 0
            mbAgentCodeModified = False

            'rate base types
            dtb = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), BridaLin.IRateBases).GetRateBaseTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, False).Tables(0)
            ' The blank first entry lets SelectedIndex 0 stand for "any type".
            cboRateBaseType.Items.Add("")
            For Each drw In dtb.Rows
                cboRateBaseType.Items.Add(drw("RateBaseType"))
            Next

            cboRateBaseType.SelectedIndex = 0

            SetupColumnHeaders()

            ' Set True after loading so that Enter runs a search straight away.
            Modified = True
            mstrContactType = ""

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Cursor.Current = Cursors.Default
            dtb = Nothing
            drw = Nothing
            UpdateUI()
        End Try
    End Sub
    Private Sub tflvwRateBases_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRateBases.ItemActivate

        OpenRateBase()

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Try

            ' Chr(13) is Enter; it only opens a rate base when a row is selected and the list is
            ' enabled.
            If e.KeyChar = Chr(13) AndAlso tflvwRateBases.SelectedItems.Count <> 0 And tflvwRateBases.Enabled Then
                OpenRateBase()
                Exit Sub
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub OpenRateBase()
        Dim intRateBaseID As Integer
        Dim frm As frmRateBase

        Try
            ' Tag holds the RateBaseID key loaded by SetDataTable.
            intRateBaseID = tflvwRateBases.SelectedItems(0).Tag

            'if a form is not returning info, then open it up from this form
            If ReturnForm Is Nothing Then
                frm = New frmRateBase
                frm.MdiParent = pfrmMDIMain
                frm.RateBaseID = intRateBaseID

                ' If the form's RateBaseID does not match after assignment, the load is taken as
                ' failed and the form is disposed instead of shown.
                If frm.RateBaseID = intRateBaseID Then
                    frm.Show()
                Else
                    frm.Dispose()
                End If
            Else
                ' Pick mode: the ID goes to the calling form, and setting DialogResult closes this
                ' modal form with OK.
                ReturnForm.RateBaseID = intRateBaseID
                DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not frm Is Nothing Then frm = Nothing
        End Try
    End Sub
    Private Sub TriggerTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.TextChanged
        If sender.name = "txtAgentCode" Then
            mbAgentCodeModified = True
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Stretches the frame with equal side margins; for example, a client width of 544 and
            ' a left of 8 give a frame width of 528. Find and Cancel sit 8 pixels inside its right
            ' edge.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - fraMain.Left * 2
                tflvwRateBases.Width = fraMain.Width - tflvwRateBases.Left * 2
                lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
                lnkCancel.Left = lnkFind.Left

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Leaves an 8-pixel margin below the frame, then another 8 between the list and
                ' the frame's bottom.
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                tflvwRateBases.Height = fraMain.Height - 8 - tflvwRateBases.Top
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtAgentCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Enter
        mbAgentCodeModified = False
    End Sub
    Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave
        Dim dtb As DataTable

        Try
            If mbAgentCodeModified Then

                ' A blank code clears the agent through the setter, which also empties the name
                ' and marks the form modified.
                If Trim(txtAgentCode.Text) = "" Then
                    mstrContactType = "Agent"
                    ContactID = 0
                Else
                    ' Looks up by code using SearchContextSubscriberID, whereas the setter looks
                    ' up by ID with SubscriberID.
                    dtb = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)

                    ' For an unknown code the fields and stored ID are cleared directly, without
                    ' the setter, and focus returns to the box for correction.
                    If dtb.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        txtAgentCode.Text = ""
                        txtAgentName.Text = ""
                        mintAgentContactID = 0
                        txtAgentCode.Focus()
                    Else
                        mstrContactType = "Agent"
                        ' A valid code is resolved through the setter, which fetches the contact
                        ' again by ID and fills in its canonical code and name.
                        ContactID = dtb.Rows(0).Item("ContactID")
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            ' Clears the flag set by the setter's own text change, so leaving the box again does
            ' not repeat the lookup.
            mbAgentCodeModified = False
            If Not dtb Is Nothing Then dtb.Dispose()
        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Modified is cleared before the base closing logic runs.
        Modified = False
        MyBase.OnClosing(e)

    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Ends a modal pick without passing any ID back to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
