' Shows a new-load wizard page where radio buttons pick the load type, stop type, order type and
' method of payment. SetLoadObject keeps the load and fills the page from the first row of its
' first table and from the hosting wizard form. SaveValues writes the load type and payment method
' back to those same places. The mbPopulating flag is held True while RefreshScreen sets the
' buttons, so the change handlers can tell that apart from a user's click. Option Compare Text
' makes string tests like "Single" and "PPD" ignore case.
Option Compare Text
Option Explicit On 

Public Class ctlNewLoadWizard_Intro
    Inherits ctlTFWizardControl

#Region "Variables"
    ''' <summary>
    ''' Holds the load whose dataset, at table 0 and row 0, carries LoadTypeID. It stays Nothing
    ''' until SetLoadObject runs, so SaveValues needs that call first.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    ''' <summary>
    ''' True only while RefreshScreen is setting controls.
    ''' </summary>
    Private mbPopulating As Boolean
#End Region

    ''' <summary>
    ''' Always True, so this page never blocks the wizard.
    ''' </summary>
    Public ReadOnly Property Valid() As Boolean
        Get
            Return True
        End Get
    End Property

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad)
        mobjLoad = objLoad
        RefreshScreen()
    End Sub

    Private Sub RefreshScreen()

        Try
            mbPopulating = True

            'Get the load type for the load and set it
            Dim enumLoadType As BridaLin.clsTFEnums.LoadTypeID
            ' CInt reads the LoadTypeID column of the first row. This throws if the dataset has no
            ' table or row, or if the column holds DBNull.
            enumLoadType = CInt(mobjLoad.LoadDataSet.Tables(0).Rows(0)("LoadTypeID"))
            ' WizardForm must be a frmNewLoadWizard, or CType throws.
            Me.MethodOfPayment = CType(WizardForm, frmNewLoadWizard).MethodOfPayment
            Me.LoadType = enumLoadType

        Catch ex As Exception
            Throw ex
        Finally
            ' The Finally block clears the flag even when the exception is rethrown.
            mbPopulating = False
        End Try

    End Sub

    Public Sub SaveValues()
        Try
            ' The LoadType getter throws if none of the five load-type buttons is checked.
            mobjLoad.LoadDataSet.Tables(0).Rows(0)("LoadTypeID") = LoadType
            CType(WizardForm, frmNewLoadWizard).MethodOfPayment = Me.MethodOfPayment
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The buttons are tested in order, and the first checked one gives the value.
    ''' </summary>
    Public Property LoadType() As BridaLin.clsTFEnums.LoadTypeID
        Get
            If radBrokerage.Checked Then Return BridaLin.clsTFEnums.LoadTypeID.Brokerage
            If radDedicated.Checked Then Return BridaLin.clsTFEnums.LoadTypeID.Dedicated
            If radMixed.Checked Then Return BridaLin.clsTFEnums.LoadTypeID.Mixed
            If radRouteOnly.Checked Then Return BridaLin.clsTFEnums.LoadTypeID.RouteOnly
            If radRouteAndPay.Checked Then Return BridaLin.clsTFEnums.LoadTypeID.RouteAndPayBill
            Throw New Exception("Selected load type not supported.")

        End Get
        Set(ByVal Value As BridaLin.clsTFEnums.LoadTypeID)
            ' Any value outside the five listed types throws, leaving the buttons unchanged.
            If Value = BridaLin.clsTFEnums.LoadTypeID.Brokerage Then
                radBrokerage.Checked = True
                Exit Property
            End If
            If Value = BridaLin.clsTFEnums.LoadTypeID.Dedicated Then
                radDedicated.Checked = True
                Exit Property
            End If
            If Value = BridaLin.clsTFEnums.LoadTypeID.Mixed Then
                radMixed.Checked = True
                Exit Property
            End If
            If Value = BridaLin.clsTFEnums.LoadTypeID.RouteOnly Then
                radRouteOnly.Checked = True
                Exit Property
            End If
            If Value = BridaLin.clsTFEnums.LoadTypeID.RouteAndPayBill Then
                radRouteAndPay.Checked = True
                Exit Property
            End If
            Throw New Exception("Specified load type is not supported by this wizard.")
        End Set
    End Property

    ''' <summary>
    ''' Only "Single" gives a single pick and drop. For example, "single" also matches because of
    ''' Option Compare Text, while "Double" checks radMultiStop.
    ''' </summary>
    Public Property StopType() As String
        Get
            If radSinglePickSingleDrop.Checked Then
                Return "Single"
            Else
                Return "Multi"
            End If
        End Get
        Set(ByVal Value As String)
            If Value = "Single" Then
                radSinglePickSingleDrop.Checked = True
            Else
                radMultiStop.Checked = True
            End If
        End Set
    End Property

    Public Property OrderType() As String
        Get
            If radSingleOrder.Checked Then
                Return "Single"
            Else
                Return "Multi"
            End If
        End Get
        Set(ByVal Value As String)
            If Value = "Single" Then
                radSingleOrder.Checked = True
            Else
                radMultiOrder.Checked = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Anything other than PPD or COL maps to 3P in both directions. So the getter returns "3P"
    ''' when no payment button is checked.
    ''' </summary>
    Public Property MethodOfPayment() As String
        Get
            If radPPD.Checked Then
                Return "PPD"
            ElseIf radCOL.Checked Then
                Return "COL"
            Else
                Return "3P"
            End If
        End Get
        Set(ByVal Value As String)
            If Value = "PPD" Then
                radPPD.Checked = True
            ElseIf Value = "COL" Then
                radCOL.Checked = True
            Else
                rad3P.Checked = True
            End If
        End Set
    End Property

    Private Sub radCOL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radCOL.CheckedChanged
        ' This branch runs only for a user's change that selects COL, because RefreshScreen holds
        ' mbPopulating True.
        If Not mbPopulating And radCOL.Checked Then
            mbPopulating = True
            mbPopulating = False
        End If
    End Sub

    Private Sub radPPD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPPD.CheckedChanged
        If Not mbPopulating And radPPD.Checked Then
            mbPopulating = True
            mbPopulating = False
        End If
    End Sub
End Class
