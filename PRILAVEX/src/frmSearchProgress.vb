''' <summary>
''' Shows a looping progress bar while a search runs. StartProgressBar clears the cancel flag and
''' starts the timer, each tick advances the bar, and the Cancel button only sets a flag that
''' callers must poll through Canceled.
''' </summary>
Public Class frmSearchProgress
    Inherits PRILAVEX.frmTFBase

    Private mbCanceled As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub StartProgressBar()
        mbCanceled = False
        ' At 40 ms per tick, a full sweep of about 100 ticks takes roughly four seconds.
        tmrMain.Interval = 40
        tmrMain.Start()
        progMain.Minimum = 1
        progMain.Maximum = 100
        progMain.BackColor = Color.White
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles cmdCancel.Click
        mbCanceled = True
    End Sub


    Public ReadOnly Property Canceled() As Boolean
        Get
            Return mbCanceled
        End Get
    End Property

    Private Sub frmSearchProgress_Disposed(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Me.Disposed

        tmrMain.Stop()
    End Sub

    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles tmrMain.Tick

        ' On reaching Maximum, the bar wraps to 1 so it keeps cycling until the form is disposed.
        If progMain.Value < progMain.Maximum Then
            progMain.Value += 1
        Else
            progMain.Value = 1
        End If
    End Sub


End Class
