' Provides a dialog that either records a note or tracking event against the object given by
' ObjectType and ObjectID, or shows an existing note read-only. Construction runs InitializeForm,
' which sizes the description box from the server's column length and then refreshes the UI.
' Callers set EventType, ObjectType and ObjectID before the OK link sends the trimmed text through
' the remoted ISystemUtilities service. UpdateUI switches controls and caption on IsReadOnly, and
' OnResize keeps the text box filling the client area with both links beneath it at the right.
' Option Compare Text makes the event type checks case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class frmEvent
    Inherits frmTFBase

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub
#End Region

    Private mstrEventType As String
    Private mstrObjectType As String
    Private mintObjectID As String

    Private Sub InitializeForm()
        Dim pdtaEvent As DataSet = Nothing

        Try
            With Me
                '   super
                TFInitializeForm()

                ' Fetches an event dataset from the remoted service; in this method it is used
                ' only to read the EventDescription column's MaxLength, and it is disposed in the
                ' Finally block.
                pdtaEvent = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)

                '   set ctlTextBox limits manually since I don't have a valid ObjectDefs scheme for this object ;-)
                .txtEventDescription.MaxLength = pdtaEvent.Tables(0).Columns("EventDescription").MaxLength

            End With
        Catch ex As Exception
            Throw ex
        Finally
            If Not pdtaEvent Is Nothing Then pdtaEvent.Dispose()
            ' Runs even when loading fails, so the read-only state reaches the controls while the
            ' form is still being constructed.
            Call UpdateUI()
        End Try
    End Sub

    '   update whats needed for this form when a new prop is added (set or get)
    Public Property EventType() As String
        Get
            Return mstrEventType
        End Get
        Set(ByVal Value As String)
            mstrEventType = Value
            ' Under Option Compare Text, "note" or "NOTE" also match; an unsupported value is
            ' still stored in mstrEventType before the exception is thrown.
            If mstrEventType = "Note" Then
                Me.Text = "Add Note"
            ElseIf mstrEventType = "Tracking" Then
                Me.Text = "Add Tracking Event"
            Else
                Throw New Exception("Event type '" & Value & "' is not supported.")
            End If
        End Set
    End Property
    Public Property ObjectType() As String
        Get
            Return mstrObjectType
        End Get
        Set(ByVal Value As String)
            mstrObjectType = Value
        End Set
    End Property
    Public Property ObjectID() As Integer
        Get
            Return mintObjectID
        End Get
        Set(ByVal Value As Integer)
            mintObjectID = Value
        End Set
    End Property
    Public Sub DisplayNote(ByVal str As String)
        ' Set before UpdateUI so the text box locks, OK is disabled and Cancel reads Close.
        IsReadOnly = True
        txtEventDescription.Text = str
        UpdateUI()
    End Sub
    Public Overrides Sub UpdateUI()
        txtEventDescription.ReadOnly = IsReadOnly       '   "shared" if any controls req this
        Me.lnkOk.Enabled = Not IsReadOnly            '   the first control in the pattern's OK link
        Me.lnkCancel.Text = CType(IIf(IsReadOnly, "Close", "Cancel"), String)
        ' This caption replaces the one set by EventType whenever UpdateUI runs, so after
        ' DisplayNote the form reads Event Details.
        Me.Text = CType(IIf(IsReadOnly, "Event Details", "Add Event"), String)
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub lnkOk_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objEvent As BridaLin.ISystemUtilities
        Try

            objEvent = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

            If mstrEventType = "Note" Then
                objEvent.AddNoteEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintObjectID, mstrObjectType, Trim(txtEventDescription.Text), 0, pobjUser.UserName)
            ElseIf mstrEventType = "Tracking" Then
                objEvent.AddTrackingEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintObjectID, mstrObjectType, Trim(txtEventDescription.Text), 0, pobjUser.UserName)

            End If

            Modified = False
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            ' On failure the error is shown and DialogResult stays unset, so the dialog remains
            ' open for another attempt.
            Call ShowErrorMsg(ex, False)
            Exit Sub
        Finally
            objEvent = Nothing
        End Try

    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Any exception during layout, including from the base handler, is swallowed so resizing
        ' never raises an error.
        Try
            MyBase.OnResize(e)

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Leaves 4 pixels above and below the OK link: client height 300, link height 20,
                ' text top 10 gives 300-4-20-4-10 = 262, so the link sits at 276 and ends at 296.
                txtEventDescription.Height = Me.ClientRectangle.Height - 4 _
                                                - lnkOk.Height - 4 _
                                                - txtEventDescription.Top

                lnkOk.Top = txtEventDescription.Top + txtEventDescription.Height + 4
                lnkCancel.Top = lnkOk.Top

            End If
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Mirrors the left margin on the right: client width 400, left 8 gives 384; a
                ' 50-wide Cancel link lands at 342 and a 30-wide OK link at 342-8-30 = 304.
                txtEventDescription.Width = Me.ClientRectangle.Width - (txtEventDescription.Left * 2)
                lnkCancel.Left = Me.ClientRectangle.Width - 8 - lnkCancel.Width
                lnkOk.Left = lnkCancel.Left - 8 - lnkOk.Width
            End If

        Catch ex As Exception
            '   do nothing
        End Try
    End Sub
End Class
