''' <summary>
''' Drives MainForm as a user would: the form is shown, a ruleset is chosen in the combo box, a name
''' is typed and the create button is clicked. The output box, the button's enabled state and the
''' captured warnings are then checked. The tests need the .rules files beside the application,
''' including one named Fruity.
''' </summary>
Public Class MainFormTests

    Private Shared Function ShowMainForm() As MainForm
        Dim oForm As New MainForm()
        oForm.Show()
        Return oForm
    End Function

    <Fact>
    Public Sub StartListsEachRulesFileByName()
        Using oForm As MainForm = ShowMainForm()
            ' The combo box is expected to hold the file names without extension, in the order
            ' Directory.GetFiles returns them.
            Dim sExpected = Directory.GetFiles(Application.StartupPath, "*.rules").Select(Function(f) Path.GetFileNameWithoutExtension(f)).ToArray()
            Assert.Contains("Fruity", sExpected)
            Assert.Equal(sExpected, oForm.cboRuleset.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingARulesetReadsItOrWarns()
        Using oForm As MainForm = ShowMainForm(), oWarnings As New Warnings()
            oForm.cboRuleset.Items.Add("Missing")
            ' Selecting an entry with no matching file raises one warning and leaves creating
            ' disabled.
            oForm.cboRuleset.SelectedItem = "Missing"
            Assert.Single(oWarnings.Texts)
            Assert.False(oForm.btnCreate.Enabled)

            oForm.cboRuleset.SelectedItem = "Fruity"
            Assert.True(oForm.btnCreate.Enabled)
            Assert.Single(oWarnings.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub CreatingANameUsesTheChosenRules()
        Using oForm As MainForm = ShowMainForm(), oWarnings As New Warnings()
            oForm.cboRuleset.SelectedItem = "Fruity"
            oForm.txtName.Text = "Ana Maria Ruiz"
            oForm.btnCreate.PerformClick()
            Assert.Equal("Awesome Mango Root Beer", oForm.txtNewName.Text)

            ' A doubled space between names gives the same result and no warning.
            oForm.txtName.Text = "Ana  Maria Ruiz"
            oForm.btnCreate.PerformClick()
            Assert.Equal("Awesome Mango Root Beer", oForm.txtNewName.Text)
            Assert.Empty(oWarnings.Texts)

            ' An empty name yields an empty result and a single warning.
            oForm.txtName.Text = ""
            oForm.btnCreate.PerformClick()
            Assert.Equal("", oForm.txtNewName.Text)
            Assert.Single(oWarnings.Texts)
        End Using
    End Sub
End Class
