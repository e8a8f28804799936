' Runs a dialog that collects an event date, time and comment for a Driver, Equipment, Load or
' Contact record and hands them back to the calling form. The constructor stores the record kind
' and then builds the form, which asks the matching remote service for an event table to size the
' comment box. Setting EventTypeID picks the window caption. OK passes the values to
' ReturnForm.SetEventInfo, and every exit path clears Modified.
Option Compare Text
Option Explicit On
Imports BridaLin.clsTFEnums
Imports BridaLin

Public Class frmGenericEvent
    Inherits frmTFBase
    Private mintEventTypeID As EventTypeID
    ''' <summary>
    ''' Chooses which remote service InitializeForm queries; because of Option Compare Text, "load"
    ''' matches "Load" as well.
    ''' </summary>
    Private mstrTableType As String

    Public Sub New(ByVal strTableType As String)
        MyBase.New()

        ' Stored before InitializeForm runs, because InitializeForm branches on it.
        mstrTableType = strTableType

        InitializeComponent()

        InitializeForm()
    End Sub

    Public Property EventTypeID() As EventTypeID
        Get
            Return mintEventTypeID
        End Get
        Set(ByVal Value As EventTypeID)
            mintEventTypeID = Value
            ' Only StatusChange and Note get their own caption; any other value shows "Event
            ' Information".
            Select Case mintEventTypeID
                Case EventTypeID.StatusChange
                    Me.Text = "Change Status"
                Case EventTypeID.Note
                    Me.Text = "Add Note"
                Case Else
                    Me.Text = "Event Information"
            End Select
        End Set
    End Property

    Private Sub InitializeForm()
        Dim objDataSet As DataSet = Nothing
        Dim objTable As DataTable

        Try
            TFInitializeForm()

            ' The date and time pickers both start at the current moment.
            tfdatEventDate.Value = Now
            tftimEventTime.Value = Now

            ' Each branch fetches an event DataSet only to copy the EventDescription column's
            ' MaxLength onto txtComments, so typed comments cannot exceed the stored column width.
            Select Case mstrTableType
                Case "Driver"
                    objDataSet = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).GetDriverEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)

                    'set field lengths
                    objTable = objDataSet.Tables(0)
                    txtComments.MaxLength = objTable.Columns("EventDescription").MaxLength
                Case "Equipment"
                    objDataSet = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)
                    'set field lengths
                    objTable = objDataSet.Tables(0)
                    txtComments.MaxLength = objTable.Columns("EventDescription").MaxLength
                Case "Load"
                    objDataSet = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).GetLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)

                    objTable = objDataSet.Tables(0)

                    txtComments.MaxLength = objTable.Columns("EventDescription").MaxLength
                Case "Contact"
                    objDataSet = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactEvents(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1, 0, 0, pobjUser.UserName)
                    'set field lengths
                    objTable = objDataSet.Tables(0)
                    txtComments.MaxLength = objTable.Columns("EventDescription").MaxLength
                Case Else
                    ' An unknown kind makes the constructor itself throw, so no form is returned.
                    Throw New Exception("Invalid event table specified.")
            End Select

        Catch exc As Exception
            Throw exc
        Finally
            ' The DataSet is disposed whether or not the lookup succeeded; only the MaxLength
            ' value outlives it.
            If Not objDataSet Is Nothing Then
                objDataSet.Dispose()
            End If
        End Try
    End Sub

#Region "Link Label Click"
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            ' A missing date raises a message through ShowErrorMsg and leaves DialogResult unset,
            ' so the dialog stays open for correction.
            If tfdatEventDate.Value = Nothing Then
                Throw New Exception("Please enter event date.")
            Else
                ' The date goes over as IntValue and the time as Value, and the comment is trimmed
                ' of leading and trailing spaces first.
                ReturnForm.SetEventInfo(tfdatEventDate.IntValue, tftimEventTime.Value, Trim(txtComments.Text))
                Modified = False
                DialogResult = DialogResult.OK
            End If
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try
    End Sub
#End Region

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared on every close, including the window's own close button, before the
        ' base class handles closing.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub frmGenericEvent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Puts the cursor in the comment box each time the form is activated.
        txtComments.Focus()
    End Sub
End Class
