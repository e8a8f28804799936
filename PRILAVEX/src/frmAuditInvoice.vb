' Windows form that keeps a load and its invoice, audit, order, pickup and dropoff data rows,
' along with modified and read-only flags, as private state. The constructor builds the designer
' controls and then runs the form's own setup. On disposal, the shape container and its shapes are
' torn down before the designer components, and the base form is disposed last.
Option Strict Off
Option Explicit On

Imports BridaLin.ClientObjects
Imports BridaLin.ServerObjects

Partial Public Class frmAuditInvoice
    Inherits frmTFBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents txtPRONumber As ctlTFTextBox
    Public WithEvents txtPRONumberLabel As System.Windows.Forms.Label
    Friend WithEvents datPRODate As ctlTFDate
    Public WithEvents lblPRODateLabel As System.Windows.Forms.Label

    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mbIsNewLoad As Boolean
    'Invoice variables
    Private mobjDRInvoice As DataRow
    'Audit Variables
    Private mobjDRAudit As DataRow
    'Order  variables
    Private mobjDROrders() As DataRow
    'Pickup variables
    Private mobjDRPickup As DataRow
    Private mobjDRPickupLSOs() As DataRow
    'Delivery variables
    Private mobjDRDropoff As DataRow
    Private mobjDRDropoffLSOs() As DataRow
    'Screen variable
    Private mintLoadInvoiceScreenID As Integer
    Private mstrLoadInvoiceType As String
    Private mbIsAdjustment As Boolean

    'Contact code modified variables
    Private mbOrderContactCodeModified As Boolean
    Private mbBillToContactCodeModified As Boolean
    Private mbAgentContactCodeModified As Boolean
    Private mbPRONumberModified As Boolean
    Private mbPRODateModified As Boolean

    Private mstrContactType As String
    Private mbLoadIsReadOnly As Boolean
    Private mbPickupIsReadOnly As Boolean
    Private mbDropoffIsReadOnly As Boolean
    Private mbLoadOrderIsReadOnly As Boolean
    Private mbLoadInvoiceIsReadOnly As Boolean
    Private mintDefaultServiceModeID As Integer

    Private mbActivated As Boolean
    Private mstrAgentContactSCAC As String
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string comparisons work before any value
    ''' is assigned.
    ''' </summary>
    Private mstrAuditProfileBillingMethod As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent so the designer-created controls already exist when the
        ' form's setup code uses them.
        InitializeForm()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block means the base form is disposed even if tearing down the shapes or
        ' components throws.
        Try
            If disposing Then
                DisposeShapeContainer(ShapeContainer1)
            End If
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' If the container is Nothing, nothing happens. If its Shapes collection is Nothing, only the
    ''' container itself is disposed.
    ''' </summary>
    Protected Sub DisposeShapeContainer(ByVal AShapeContainer As Microsoft.VisualBasic.PowerPacks.ShapeContainer)
        Dim lstShapes As List(Of Microsoft.VisualBasic.PowerPacks.Shape)
        If AShapeContainer IsNot Nothing Then
            If AShapeContainer.Shapes IsNot Nothing Then
                ' The shapes are copied to a list first so each one can still be reached and
                ' disposed after the collection is cleared and disposed.
                lstShapes = New List(Of Microsoft.VisualBasic.PowerPacks.Shape)
                For Each objShape As Microsoft.VisualBasic.PowerPacks.Shape In AShapeContainer.Shapes
                    lstShapes.Add(objShape)
                Next
                AShapeContainer.Shapes.Clear()
                AShapeContainer.Shapes.Dispose()
                For Each objShape As Microsoft.VisualBasic.PowerPacks.Shape In lstShapes
                    objShape.Dispose()
                Next
            End If
            AShapeContainer.Dispose()
        End If
    End Sub
End Class
