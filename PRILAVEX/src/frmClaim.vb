' Holds the form-level state (a DataSet, two DataRows, a contact type, a write-lock ID, a
' Collection and two flags) and the label, link, text box and group box controls of a form derived
' from frmTFBase. The constructor builds the controls and then runs InitializeForm. Dispose
' releases the designer's component container and then hands off to the base class.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports BridaLin.Interfaces.Validation
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmClaim
    Inherits frmTFBase

#Region "Form-level Variables"
    Private mobjDSClaim As DataSet
    Private mobjDRClaim As DataRow
    Private mobjDRClaimWorkflow As DataRow
    Private mstrContactType As String
    Private mlngWriteLockID As Long
    ''' <summary>
    ''' Created with the form, so this Collection is never Nothing after construction.
    ''' </summary>
    Private mcolDeleteClaimLineItems As New Collection
    Private mbActivated As Boolean
    Private mbContactCodeModified As Boolean
#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field rebinds its handlers.
    ''' </summary>
    Public WithEvents lblTotalActualWeightLabel As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents lblPRODateLabel As System.Windows.Forms.Label
    Friend WithEvents lnkEditOrigin As System.Windows.Forms.LinkLabel
    Friend WithEvents txtOrigin As ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraBillTo As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lnkEvents As System.Windows.Forms.LinkLabel

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so InitializeForm can use the controls it has created.
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing. On the finalizer path, where disposing is
        ' False, it is not touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base class always gets to clean up.
        MyBase.Dispose(disposing)
    End Sub

End Class
