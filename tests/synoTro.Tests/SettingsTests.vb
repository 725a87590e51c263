Imports System.IO

''' <summary>
''' The settings dialog: the service settings it shows and saves, and its staff count.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub SettingsDialogSavesWhatItShowsAgain()
        TestEnvironment.Prepare()
        File.Delete(SettingsProvider.GetSettingsPath())
        Using closer As New DialogCloser(), form As New SettingsForm()
            form.Show()
            Assert.Equal(form.GetLocalIpAddress(True), form.IpAddressEdit.Text)
            Assert.Equal(1808D, form.PortSpin.EditValue)
            form.IpAddressEdit.Text = "127.0.0.1"
            form.PortSpin.EditValue = 1900
            form.StartupToggle.IsOn = False
            form.WebOrderStatesComboBox.EditValue = "0, 2"
            form.OkButton.PerformClick()
        End Using
        Assert.Equal("0, 2", UserSettings.GetWebOrderStates())
        Using closer As New DialogCloser(), form As New SettingsForm()
            form.Show()
            Assert.Equal("127.0.0.1", form.IpAddressEdit.Text)
            Assert.Equal(1900D, form.PortSpin.EditValue)
            Assert.False(form.StartupToggle.IsOn)
            Assert.Equal("0, 2", form.WebOrderStatesComboBox.EditValue)
        End Using
    End Sub

    <Fact>
    Public Sub HiddenStaffButtonCountsTheStaff()
        ShopData.Seed()
        Using closer As New DialogCloser(), form As New SettingsForm()
            form.Show()
            Assert.False(form.StaffCountButton.Visible)
            form.StaffCountButtonItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            form.StaffCountButton.PerformClick()
            Assert.True(closer.Texts().Contains("Trovati 1 record validi"), closer.Texts())
        End Using
    End Sub

End Class
