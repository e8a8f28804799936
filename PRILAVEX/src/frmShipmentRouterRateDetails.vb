' Shows a caller-supplied table of charges in a dialog and tells the caller what the user chose
' through DialogResult: OK from the save-as-bid link, Cancel from the close link. The constructor
' stores the table, then defines the list view's columns, then binds the table to the list view.
' The resize override keeps the frame, the list and the links sized to the client area.
Option Strict On
Option Explicit On

Imports System
Imports System.Windows
Imports System.Reflection.Assembly
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32

Public Class frmShipmentRouterRateDetails
    Inherits PRILAVEX.frmTFBase

#Region "Member Variables"
    Private mobjDTCharges As DataTable
#End Region

    Public Sub New(ByVal objDTCharges As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mobjDTCharges = objDTCharges
        InitializeForm()

    End Sub

    Private Sub InitializeForm()

        TFInitializeForm()

        SetupColumnHeaders()

        tflvwCharges.SetDataTable(mobjDTCharges, New String() {"ScreenID"})

    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)

        Try

            MyBase.OnResize(e)

            ' Width layout runs only once the form is at least its minimum width. For example,
            ' with the frame's Left at 8 and a client width of 600, the frame gets 584 and the
            ' same margin is kept on both sides.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraCharges.Width = ClientRectangle.Width - (fraCharges.Left * 2)

                tflvwCharges.Width = fraCharges.Width - (tflvwCharges.Left * 2)

                lnkClose.Left = fraCharges.Left + fraCharges.Width - 10 - lnkClose.Width

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The frame height leaves a 5-pixel gap above and below the close link's row at
                ' the bottom of the client area.
                fraCharges.Height = ClientRectangle.Height - 5 - lnkClose.Height - 5 - fraCharges.Top

                tflvwCharges.Height = fraCharges.Height - tflvwCharges.Top - 8

                lnkClose.Top = fraCharges.Top + fraCharges.Height + 5
                ' The save-as-bid link shares the close link's row, but only its Top is moved
                ' here.
                lnkSaveAsBid.Top = lnkClose.Top

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwCharges
            .TFClear()
            .TFAddColumn("ChargeCode", "Code", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("ChargeDescription", "Desc", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("UnitCharge", "Rate", 100, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("ChargeUnits", "Units", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("ChargeUnitQuantity", "Qty", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("ChargeAmount", "Amount", 100, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("ChargeComments", "Notes", 100, HorizontalAlignment.Left, "")
        End With

    End Sub

    Private Sub lnkClose_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked

        ' Both links clear Modified before setting DialogResult, which closes a modally shown
        ' form. They differ only in the result they return.
        Modified = False

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub lnkSaveAsBid_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSaveAsBid.LinkClicked

        Modified = False

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

End Class
