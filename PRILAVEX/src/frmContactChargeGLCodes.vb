''' <summary>
''' Shows the charge GL code mappings for one contact in a list and lets the user add, edit or
''' delete them. Setting ContactID fetches the mappings from the remote contacts service, fills the
''' list and refreshes the link states. The add/edit handler opens a detail dialog, and both it and
''' the delete handler reload by assigning ContactID its current value again. UpdateUI enables the
''' links from CanEditGLCodeMapping and the selection count, and OnResize stretches the frame, list
''' and link panel to the client area.
''' </summary>
Public Class frmContactChargeGLCodes
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Backing field for ContactID, reused by the handlers to reload the list for the same contact.
    ''' </summary>
    Private mintContactID As Integer

    ''' <summary>
    ''' Public field that callers can clear after construction to disable Add, Edit and Delete; it
    ''' only takes effect the next time UpdateUI runs.
    ''' </summary>
    Public CanEditGLCodeMapping As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        CanEditGLCodeMapping = True

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub
     
    Public Property ContactID() As Integer
        Get
            Return mintContactID
        End Get
        Set(ByVal Value As Integer)
            ' Declared outside the Try so the Finally block can dispose it whether or not the
            ' fetch succeeded.
            Dim objDS As DataSet = Nothing
            Try
                Dim objContacts As BridaLin.IContacts

                objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                ' Stored before the fetch, so a failed service call still leaves the new ID in
                ' place while the list keeps its earlier rows.
                mintContactID = Value

                objDS = objContacts.GetContactChargeGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, Value)
                ' Rows are keyed by ContactChargeGLCodeID, which the edit and delete handlers read
                ' back through GetItem on the selected item's Tag.
                tflvwCharges.SetDataTable(objDS.Tables("ContactChargeGLCodes"), New String() {"ContactChargeGLCodeID"})
            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                If objDS IsNot Nothing Then
                    objDS.Dispose()
                End If
                ' In Finally so the link states follow the list even when loading throws.
                UpdateUI()
            End Try
        End Set
    End Property


    Private Sub InitializeForm()
        Try
            TFInitializeForm()
            SetupColumnHeaders()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub SetupColumnHeaders()
        With tflvwCharges
            .TFClear()
            .TFAddColumn("ChargeCode", "Code", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("ChargeDescription", "Description", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("ChargeGLCode", "A/R GL Code", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CostGLCode", "A/P GL Code", 100, HorizontalAlignment.Left, "")
        End With
    End Sub

    Public Overrides Sub UpdateUI()
        lnkAdd.Enabled = CanEditGLCodeMapping
        ' Edit and Delete need exactly one selected row because their handlers read
        ' SelectedItems(0).
        lnkEdit.Enabled = tflvwCharges.SelectedItems.Count = 1 And CanEditGLCodeMapping
        lnkDelete.Enabled = tflvwCharges.SelectedItems.Count = 1 And CanEditGLCodeMapping

        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' One handler serves both Add and Edit, and sender decides whether a selected row's ID is
    ''' used.
    ''' </summary>
    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked, lnkAdd.LinkClicked
        Try
            Dim intContactChargeGLCodeID As Integer
            If sender Is lnkAdd Then
                ' Add passes 0 instead of an existing mapping ID.
                intContactChargeGLCodeID = 0
            Else
                intContactChargeGLCodeID = tflvwCharges.GetItem(tflvwCharges.SelectedItems(0).Tag).Item("ContactChargeGLCodeID")
            End If

            Dim objNewContact As New frmContactChargeGLCode()

            objNewContact.ContactID = mintContactID
            objNewContact.ContactChargeGLCodeID = intContactChargeGLCodeID

            If objNewContact.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                ' Reassigning the unchanged value re-runs the setter, which fetches and redisplays
                ' the mappings.
                ContactID = (mintContactID)
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Close()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            Call MyBase.OnResize(e)

            ' Below the minimum size the controls keep their last layout.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.fraCharges.Width = Me.ClientRectangle.Width - (Me.fraCharges.Left * 2)

                ' The list fills the frame minus the panel and gaps, e.g. frame 600, panel 80,
                ' list left 8 gives 600-5-80-5-8 = 502 and a panel left of 8+502+5 = 515.
                Me.tflvwCharges.Width = Me.fraCharges.Width - 5 - (Me.panCharges.Width) - 5 - Me.tflvwCharges.Left
                Me.panCharges.Left = Me.tflvwCharges.Left + Me.tflvwCharges.Width + 5
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.fraCharges.Height = Me.ClientRectangle.Height - (Me.fraCharges.Top) - 8
                Me.tflvwCharges.Height = Me.fraCharges.Height - Me.tflvwCharges.Top - 5
                Me.panCharges.Height = Me.tflvwCharges.Height
                Me.lnkClose.Top = Me.panCharges.Height - lnkClose.Height
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Try
            Dim objContacts As BridaLin.IContacts
            Dim intContactChargeGLCodeID As Integer

            intContactChargeGLCodeID = tflvwCharges.GetItem(tflvwCharges.SelectedItems(0).Tag).Item("ContactChargeGLCodeID")

            ' DefaultButton2 makes No the default answer.
            If MsgBox("Are you sure you want to delete this mapping?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                ' The list is reloaded only when the service reports the delete succeeded.
                If objContacts.DeleteContactChargeGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactChargeGLCodeID, pobjUser.UserName) Then

                    ContactID = (mintContactID)
                End If
            End If

        Catch ex As Exception

            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
