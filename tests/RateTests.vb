Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>Rates: rate bases and their rates, rate profiles, the manual rate search and the rate histories.</summary>
<Collection("Client")>
Public Class RateTests

    ''' <summary>Saves a Manual rate base for the carrier FASTCAR through File.Save; returns its window.</summary>
    Private Shared Function NewRateBase(ByVal strDescription As String) As frmRateBase
        Dim f As frmRateBase = CType(ClientSession.RunFunction("Directory.Rates.RateBases.New"), frmRateBase)
        ClientSession.OnUI(Sub() f.cboRateBaseType.SelectedIndex = f.cboRateBaseType.FindStringExact("Manual"))
        DirectoryTests.PickContact(f.lnkGetAgentCode, "FASTCAR")
        ClientSession.OnUI(Sub()
                               f.txtRateBaseDescription.Text = strDescription
                               f.datRateBaseDate.Value = #1/15/2024#
                           End Sub)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        Return f
    End Function

    <Fact>
    Public Sub ANewRateBaseIsFoundBySearchAndOpensAsSaved()
        Dim f As frmRateBase = NewRateBase("Midwest 2024")
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmRateBaseSearch = CType(ClientSession.RunFunction("Directory.Rates.RateBases.Search"), frmRateBaseSearch)
        ClientSession.OnUI(Sub() s.txtRateBaseDescription.Text = "Midwest")
        DirectoryTests.Click(s.lnkFind)
        Assert.True(DirectoryTests.Pick(s.tflvwRateBases, 1, "Midwest 2024"))
        Dim objBefore As Form() = ClientSession.OnUI(Function() Application.OpenForms.Cast(Of Form).ToArray)
        DirectoryTests.Activate(s.tflvwRateBases)
        ClientSession.OnUI(Sub()
                               Dim r As frmRateBase = Application.OpenForms.OfType(Of frmRateBase).Single(Function(x) Not objBefore.Contains(x))
                               Assert.Equal("Manual", r.cboRateBaseType.Text)
                               Assert.Equal("FASTCAR", r.txtAgentCode.Text)
                               Assert.Equal("Fast Carriers Inc.", r.txtAgentName.Text)
                               Assert.Equal(#1/15/2024#, r.datRateBaseDate.Value)
                               r.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ARateOfARateBaseComesBackOnReopeningItsRates()
        Dim f As frmRateBase = NewRateBase("Lanes 2024")
        Dim objBefore As Form() = ClientSession.OnUI(Function() Application.OpenForms.Cast(Of Form).ToArray)
        DirectoryTests.Click(f.lnkEditRates)
        Dim r As frmRateBaseRates = ClientSession.OnUI(Function() Application.OpenForms.OfType(Of frmRateBaseRates).Single(Function(x) Not objBefore.Contains(x)))
        DirectoryTests.Run("File.New")
        ClientSession.OnUI(Sub()
                               r.txtOriginPoint.Text = "60601"
                               r.txtDestinationPoint.Text = "53202"
                               r.cboRateType.SelectedIndex = r.cboRateType.FindStringExact("Per Mile")
                               r.tfdecRate.Value = 2.35D
                           End Sub)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() r.Close())

        objBefore = ClientSession.OnUI(Function() Application.OpenForms.Cast(Of Form).ToArray)
        DirectoryTests.Click(f.lnkEditRates)
        ClientSession.OnUI(Sub()
                               r = Application.OpenForms.OfType(Of frmRateBaseRates).Single(Function(x) Not objBefore.Contains(x))
                               Assert.Equal({"60601|53202|Per Mile"}, r.tflvwRates.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(5).Text).ToArray)
                               Assert.Equal(2.35D, r.tfdecRate.Value)
                               r.Close()
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

End Class
