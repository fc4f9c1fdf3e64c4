Imports System.IO

''' <summary>
''' Lists the .rules files beside the executable and builds a name with whichever one is selected.
''' </summary>
Public Class MainForm
    ''' <summary>
    ''' Stays Nothing until a ruleset is first selected; the Create button starts enabled, so its
    ''' click handler checks for Nothing.
    ''' </summary>
    Private oDefinition As DefinitionFile = Nothing

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        ' Showing the form and pumping messages first lets it paint with the wait cursor before
        ' the folder scan.
        Me.Show()
        Application.DoEvents()

        ' Get the .rules files from the startup directory and populate the combobox
        Dim sFiles() As String
        Dim sFile As String
        sFiles = Directory.GetFiles(Application.StartupPath, "*.rules")

        For Each sFile In sFiles
            cboRuleset.Items.Add(Path.GetFileNameWithoutExtension(sFile))
        Next sFile

        ' Select the name in the textbox
        txtName.SelectAll()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboRuleset_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRuleset.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor

        ' A new DefinitionFile is made on each selection because ReadRulefile appends to what it
        ' already holds; reusing one would duplicate rules and fail on repeated ruleset names.
        Try
            ' The user selects a ruleset so what we do here is load it into memory
            ' to generate a new name
            oDefinition = New DefinitionFile()
            ' The path is rebuilt from the combo text, which is the file name without ".rules" as
            ' listed in Load.
            If oDefinition.ReadRulefile(String.Format("{0}\{1}.rules", Application.StartupPath, cboRuleset.Text)) Then
                btnCreate.Enabled = True

                ' set the focus to the name textbox
                txtName.Focus()
            Else
                btnCreate.Enabled = False
            End If

            ' Select the name in the textbox
            txtName.SelectAll()

            ' Set the focus to the name textbox
            txtName.Focus()
        Catch ex As Exception
            ' disable the Create button
            btnCreate.Enabled = False

            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button1, 0)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        If IsNothing(oDefinition) Then
            Return
        Else
            ' Generate a new name based on the text in the textbox
            txtNewName.Text = oDefinition.GetNewName(txtName.Text)

            ' Select the name in the textbox
            txtName.SelectAll()

            ' Set the focus to the name textbox
            txtName.Focus()
        End If
    End Sub
End Class
