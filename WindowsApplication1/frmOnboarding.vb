''' <summary>
''' First run: the country the program works for (the main menu, new companies and parties read it
''' from My.Settings.Country), then the choice of expert or beginner mode.
''' </summary>
Public Class frmOnboarding

    Private Sub frmOnboarding_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)
        Dim countries As New AppCountryDetails.CountryDetails
        cmbCountryList.Items.AddRange(countries.getCountryList().ToArray())
        cmbCountryList.Text = IIf(My.Settings.Country <> "", My.Settings.Country, System.Globalization.RegionInfo.CurrentRegion.EnglishName)
    End Sub

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        My.Settings.Country = cmbCountryList.Text
        My.Settings.Save()
        Me.Hide()
        frmGettingStarted.ShowDialog()
        Me.Close()
    End Sub

    Private Sub frmOnboarding_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
