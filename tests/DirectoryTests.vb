Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>The Directory menu's lists and records: each kind saved through File.Save and read back on reopening.</summary>
<Collection("Client")>
Public Class DirectoryTests

    ''' <summary>Runs a main-window function on the active window (File.New, File.Save, ...).</summary>
    Private Shared Sub Run(ByVal strFunction As String)
        ClientSession.OnUI(Sub() basMain.pfrmMDIMain.RunApplicationFunction(strFunction))
    End Sub

    ''' <summary>Closes the window and opens the function's window again.</summary>
    Private Shared Function Reopen(Of T As Form)(ByVal objForm As Form, ByVal strFunction As String) As T
        ClientSession.OnUI(Sub() objForm.Close())
        Return CType(ClientSession.RunFunction(strFunction), T)
    End Function

    ''' <summary>Selects the list row whose column shows the text; False when none does.</summary>
    Private Shared Function Pick(ByVal objList As ListView, ByVal intColumn As Integer, ByVal strText As String) As Boolean
        Return ClientSession.OnUI(Function()
                                      Dim objItem As ListViewItem = objList.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems(intColumn).Text = strText)
                                      If objItem Is Nothing Then Return False
                                      objList.SelectedItems.Clear()
                                      objItem.Selected = True
                                      Return True
                                  End Function)
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub GLCodesSavesACodeWithItsAccountsByInvoiceType(ByVal bCharge As Boolean)
        Dim f As frmGLCodes = CType(ClientSession.RunFunction("Directory.GLCodes"), frmGLCodes)
        Dim strCode As String = If(bCharge, "4000", "5000")
        Run("File.New")
        ClientSession.OnUI(Sub()
                               f.txtGLCode.Text = strCode
                               f.txtGLCodeDescription.Text = "Freight " & strCode
                               If bCharge Then f.optCharge.Checked = True Else f.optCost.Checked = True
                               f.txtAccountName.Text = "Account " & strCode
                               f.txtSubAccountName.Text = "Category " & strCode
                           End Sub)
        Run("File.Save")

        f = Reopen(Of frmGLCodes)(f, "Directory.GLCodes")
        Assert.True(Pick(f.tflvwGLCodes, 0, strCode))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Freight " & strCode, f.txtGLCodeDescription.Text)
                               Assert.Equal(bCharge, f.optCharge.Checked)
                               Assert.Equal("Account " & strCode, f.txtAccountName.Text)
                               Assert.Equal("Category " & strCode, f.txtSubAccountName.Text)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

End Class
