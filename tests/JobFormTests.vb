''' <summary>
''' The job wizard of the Jobs tab, filled against the web service stand-in with the login the
''' Setup tab saves.
''' </summary>
Public Class JobFormTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with these settings. The
    ''' password goes in as the UTF-16 bytes of the plain text.
    ''' </summary>
    Public Sub New()
        Dim settings As New Snap.Settings()
        settings.Username = SnapProcess.User
        settings.Password = Text.Encoding.Unicode.GetBytes(SnapProcess.Password)
        settings.Website = SnapProcess.Host
        Snap.Main.mySettings = settings
    End Sub

    <Fact>
    Public Sub ATemplateJobHasTheTemplatesColumnsOnceEach()
        Using form As New Snap.frmJob2()
            form.rbTemplate.Checked = True
            FiltersFormTests.Click(form, "btnNext1_Click", EventArgs.Empty)
            form.cmbDataType.SelectedValue = "Import parts"
            FiltersFormTests.Click(form, "btnNext2_Click", EventArgs.Empty)
            form.txtFileName.Text = "parts.csv"
            FiltersFormTests.Click(form, "OK_Button_Click", EventArgs.Empty)
            Assert.Equal(DialogResult.OK, form.DialogResult)
            Assert.Equal("Snap.exe /import parts PartName,Description,Cost parts.csv ""#"" True 100", form.cmd.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub AnEditedJobKeepsItsColumns()
        Dim line = "Snap.exe /export parts PartName,Cost out.csv ""#"" True 100"
        Using form As New Snap.frmJob2(line)
            ' Opening an existing line must list its columns in their order, and OK with no change
            ' must write the line back unchanged.
            Assert.Equal({"PartName", "Cost"}, form.lstUsed.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
            FiltersFormTests.Click(form, "OK_Button_Click", EventArgs.Empty)
            Assert.Equal(line, form.cmd.ToString())
        End Using
    End Sub
End Class
