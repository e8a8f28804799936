Option Strict Off
Option Explicit On

Imports TFConnect.TFDALSQL

Public Class ctlTFTextBox
	Inherits System.Windows.Forms.TextBox
	
    'local variable(s) to hold property value(s)
    Private mbAlwaysReadOnly As Boolean 'local copy

Public Property AlwaysReadOnly() As Boolean
    Get
        'used when retrieving value of a property, on the right side of an assignment.
        'Syntax: Debug.Print X.AlwaysReadOnly
        AlwaysReadOnly = mbAlwaysReadOnly

    End Get
    Set(ByVal Value As Boolean)
        'used when assigning a value to the property, on the left side of an assignment.
        'Syntax: X.AlwaysReadOnly = 5
        mbAlwaysReadOnly = Value

        ' Only turns ReadOnly on. Setting this to False leaves ReadOnly as it was, so a locked box
        ' stays locked until ReadOnly itself is cleared.
        If mbAlwaysReadOnly Then

            Me.ReadOnly = True

        End If

    End Set
End Property
End Class
