''' <summary>
''' Hosts the ctlEvents control for one load and serves as that control's return form. Setting
''' LoadID retitles the window and passes the ID to the control. The three Set…EventInfo methods
''' forward dialog data to the control unchanged. Construction wires ctlEvents.ReturnForm to this
''' form, and the first activation forces a resize so the control is sized to the window.
''' </summary>
Public Class frmLoadEvents

#Region " Form Events "

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            InitializeForm()

        End Sub

        Private mbActivated As Boolean
        Private mintLoadID As Integer
        Public Property LoadID() As Integer
            Get
                Return mintLoadID
            End Get
            Set(ByVal Value As Integer)
                mintLoadID = Value
                ' For example, LoadID 42 gives the title "Load 42 Events". Every change is also
                ' pushed to ctlEvents.
                Me.Text = "Load " & mintLoadID.ToString & " Events"
                ctlEvents.LoadID = mintLoadID
            End Set
        End Property

        Public Sub SetEventInfo(ByVal intEventDate As Integer, _
        ByVal strEventTime As String, ByVal strEventComments As String)

            'Pass data back to control
            ctlEvents.SetEventInfo(intEventDate, strEventTime, strEventComments)

        End Sub


        ''' <summary>
        ''' Its four arguments match the call frmLoadEvent's OK link makes on its ReturnForm, after
        ''' it has checked that the chosen stop has a saved, non-zero LoadStopID.
        ''' </summary>
        Public Sub SetLoadEventInfo(ByVal intEventDate As Integer, _
        ByVal strEventTime As String, ByVal strEventComments As String, _
        ByVal intLoadStopID As Integer)

            'Pass data back to control
            ctlEvents.SetLoadEventInfo(intEventDate, strEventTime, strEventComments, intLoadStopID)

        End Sub

        Public Sub SetLocationEventInfo(ByVal intEventDate As Integer, _
        ByVal strEventTime As String, ByVal strEventComments As String, _
        ByVal strLocationDescription As String, ByVal strLocationCity As String, ByVal strLocationState As String, _
        ByVal strLocationZip As String, ByVal strLocationCountry As String, ByVal intContactID As Integer, _
        ByVal intLoadOrderIDs() As Integer)

            'Pass data back to control
            ctlEvents.SetLocationEventInfo(intEventDate, strEventTime, strEventComments, _
                strLocationDescription, strLocationCity, strLocationState, strLocationZip, _
                strLocationCountry, intContactID, intLoadOrderIDs)

        End Sub

        Private Sub InitializeForm()
            TFInitializeForm()

            mbActivated = False

            ctlEvents.ReturnForm = Me

        End Sub

        Public Overrides Sub UpdateUI()

            ' The control refreshes before the base form's UpdateUI runs.
            ctlEvents.UpdateUI()
            MyBase.UpdateUI()

        End Sub

        Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
            Try
                MyBase.OnResize(e)

                ' Each dimension follows the client area only while the resize size is at least
                ' the form's minimum; exceptions are swallowed so resizing never raises.
                If ResizeFormWidth >= Me.MinimumSize.Width Then
                    ctlEvents.Width = Me.ClientRectangle.Width
                End If

                If ResizeFormHeight >= Me.MinimumSize.Height Then
                    ctlEvents.Height = Me.ClientRectangle.Height
                End If
            Catch excError As Exception
                'Errors while resizing the form are ignored
            End Try
        End Sub

        Private Sub frmLoadEvents_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
            ' The flag limits the forced resize to the first activation.
            If Not mbActivated Then
                mbActivated = True
                Call OnResize(e)
            End If
        End Sub

        Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
            ' Modified is cleared before the base closing logic runs, as the OK and Cancel links
            ' in frmLoadEvent also do.
            Modified = False
            MyBase.OnClosing(e)
        End Sub


#End Region

End Class
