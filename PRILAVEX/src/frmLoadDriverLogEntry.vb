' Dialog for adding or editing one driver log entry of a load. The caller first calls
' SetLoadDriverLogID with a log ID (0 for a new entry) and the load ID, which fills the controls
' from the remote ILoads service. The driver is set by typing an ID, which is checked when the
' field is left, or through a driver search form. The DriverID property looks up the driver name
' through IDrivers. A Modified flag, set by these paths and cleared after a load or save, drives
' UpdateUI, which enables Save and labels Cancel or Close; Save validates, sends the entry to
' ILoads and closes with OK.
Option Compare Text

Imports BridaLin
Imports System.Data.SqlTypes
Imports System.Data.SqlClient


Public Class frmLoadDriverLogEntry
    Private mintLoadID As Integer
    Private mintLoadDriverLogID As Integer
    Private mintDriverID As Integer

    ''' <summary>
    ''' True only when the driver ID box has changed since it last got focus, so leaving it without
    ''' typing skips the lookup.
    ''' </summary>
    Private mbDriverIDModified As Boolean

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Sub SetLoadDriverLogID(ByVal intLoadDriverLogID As Integer, ByVal intLoadID As Integer)
        ' Despite its name, this flag only records a failure: it becomes True in the Catch block
        ' so the Finally block skips UpdateUI.
        Dim blnPopulating As Boolean
        Dim ds As dataset
        Dim dr As DataRow

        Try
            blnPopulating = False

            mintLoadDriverLogID = intLoadDriverLogID
            mintLoadID = intLoadID

            ' A new entry starts blank with today's date and is marked modified so Save is enabled
            ' at once. Exit Sub still runs the Finally block, so UpdateUI is called and the
            ' Nothing dataset is skipped.
            If intLoadDriverLogID = 0 Then
                mintLoadDriverLogID = 0
                ClearFields(Me)
                Me.datLogDate.Value = Today
                Me.Modified = True
                Me.AddNew = True
                Exit Sub
            End If

            ds = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetLoadDriverLog(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadID, intLoadDriverLogID)
            If ds.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Log entry not found.")
            End If

            dr = ds.Tables(0).Rows(0)

            ' Assigning through the property fetches and shows the driver name. Because that
            ' setter restores the earlier Populating state, this call leaves the flag unchanged.
            Me.DriverID = Nz(dr("DriverID"), 0)
            Me.datLogDate.IntValue = dr("LogDateTimeStartInt")
            Me.timTimeIn.Value = Nz(dr("LogDateTimeStartTime"))
            Me.timTimeOut.Value = Nz(dr("LogDateTimeEndTime"))
            Me.tfdecOdometerStart.Value = Nz(dr("OdometerStart"), 0)
            Me.tfdecOdometerEnd.Value = Nz(dr("OdometerEnd"), 0)

            Me.txtComments.Text = Nz(dr("Comments"))

            ' Reset last, because setting DriverID above may have marked the form modified.
            Me.Modified = False
        Catch exc As Exception
            blnPopulating = True
            Throw (exc)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
            dr = Nothing
            ' Populating is cleared on every path, including the new-entry and error paths.
            Me.Populating = False

            If blnPopulating = False Then Call Me.UpdateUI()
        End Try

    End Sub

    Public Property DriverID() As Integer
        Get
            Return mintDriverID
        End Get
        Set(ByVal Value As Integer)
            Dim ds As dataset
            Dim dr As DataRow
            Dim blnPopulating As Boolean

            Try
                ' Saves the caller's Populating state and restores it in Finally, so nested calls
                ' from SetLoadDriverLogID keep their state. Setting it True stops the TextChanged
                ' handler from flagging these programmatic writes as user edits.
                blnPopulating = Me.Populating()
                Me.Populating = True

                ' Zero clears the driver without a lookup and marks the form modified only if a
                ' driver was set before.
                If Value = 0 Then
                    If mintDriverID <> Value Then
                        Me.Modified = True
                    End If
                    mintDriverID = 0
                    Me.tfdecDriverID.Value = 0
                    Me.txtDriverName.Text = ""
                    Exit Property
                End If

                ds = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IDrivers,BridaLin")), IDrivers).GetDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)
                If ds.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Invalid driver ID.")
                End If

                dr = ds.Tables(0).Rows(0)

                If mintDriverID <> Value Then
                    Me.Modified = True
                End If
                mintDriverID = Value
                Me.tfdecDriverID.Value = Value
                Me.txtDriverName.Text = Nz(dr("DriverName"))


            Catch exc As Exception
                ' On a failed lookup the box goes back to the last accepted ID and the error is
                ' shown, not rethrown, so callers such as the Leave handler never see it.
                Me.tfdecDriverID.Value = mintDriverID
                Call basErrorHandler.ShowErrorMsg(exc, False)
            Finally
                If Not ds Is Nothing Then ds.Dispose()
                dr = Nothing
                Me.Populating = blnPopulating

                Me.UpdateUI()
            End Try
        End Set
    End Property

    Private Sub InitializeForm()
        Me.TFInitializeForm()
    End Sub

    Public Overrides Sub UpdateUI()
        Const LABEL_CANCEL As String = "Cancel"
        Const LABEL_CLOSE As String = "Close"

        ' Save is usable only with unsaved changes. Cancel reads "Close" when there is nothing to
        ' discard.
        Me.lnkSave.Enabled = Me.Modified
        Me.lnkCancel.Text = IIf(Me.Modified, LABEL_CANCEL, LABEL_CLOSE)
        MyBase.UpdateUI()
    End Sub
    Private Sub tfdecDriverID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecDriverID.Enter
        mbDriverIDModified = False
    End Sub

    Private Sub tfdecDriverID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecDriverID.TextChanged
        If Me.Populating() = True Then
            Exit Sub
        End If
        mbDriverIDModified = True
    End Sub

    Private Sub tfdecDriverID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecDriverID.Leave
        Try
            If mbDriverIDModified = False Then
                Exit Sub
            End If
            ' Runs the validated lookup through the property. A lookup error is shown there and
            ' the box reverts.
            Me.DriverID = Me.tfdecDriverID.Value
        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Clears the flag so the discarded edits are not treated as pending when the dialog
        ' closes.
        Me.Modified = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Try
            If mintDriverID = 0 Then
                Throw New Exception("Please specify the driver.")
            End If
            ' A Date compared with Nothing tests for the default date, meaning no date was picked.
            If Me.datLogDate.Value = Nothing Then
                Throw New Exception("Please specify the date for this entry.")
            End If

            ' The log date is sent as both the start and end date, so time in and time out are
            ' saved on the same day.
            CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).SaveLoadDriverLog( _
                    pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    mintLoadDriverLogID, _
                    mintLoadID, _
                    Me.mintDriverID, _
                    Me.datLogDate.IntValue, Me.timTimeIn.Value, _
                    Me.datLogDate.IntValue, Me.timTimeOut.Value, _
                    Me.tfdecOdometerStart.Value, _
                    Me.tfdecOdometerEnd.Value, _
                    Trim(Me.txtComments.Text), _
                    pobjUser.UserName)

            Modified = False

            Me.DialogResult = DialogResult.OK
        Catch exc As Exception
            Call basErrorHandler.ShowErrorMsg(exc, False)
        Finally
        End Try
    End Sub

    Private Sub lnkGetDriver_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetDriver.LinkClicked
        Dim frmSearch As frmDriverSearch
        Try
            frmSearch = New frmDriverSearch()
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
        Catch exc As Exception
            Call basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            ' The search form is shown modally, so it can be disposed as soon as ShowDialog
            ' returns, whether or not an error occurred.
            If Not frmSearch Is Nothing Then Call frmSearch.Dispose()
        End Try

    End Sub

End Class
