' Label-sheet templates and label printing, through C_SeznamPagesLabels, C_PageLabels, DBPagesLabel and frmLabels.
Imports System.IO
Imports TiskObalek

Public Class LabelTests

    ' The templates file lies next to the program, here the test host.
    Private ReadOnly templatesFile As String = Path.Combine(Application.StartupPath, "PagesLabelsInch.xml")

    <Fact>
    Public Sub TemplateNewSaveDeleteReachTheFile()
        StartProgram("en-US")
        File.Delete(templatesFile)
        Dim templates As C_SeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll()
        Assert.Equal(2, templates.Count)
        Dim sheet As New C_PageLabels With {.IsNew = True, .Page_ID = "Test sheet", .RowsCount = 4, .ColumnsCount = 2, .PageLabelsFont = New Font("Arial", 10)}
        Assert.False(templates.IsUnique(New C_PageLabels With {.Page_ID = templates(0).Page_ID}))
        Assert.True(templates.IsUnique(sheet))
        templates.Add(sheet)
        sheet.Update()
        Assert.Contains("Test sheet", File.ReadAllText(templatesFile))

        sheet.Edit()
        sheet.RowsCount = 7
        templates.Update()
        Assert.Equal(7, New C_PageLabelsEng().GetPagesLabelsAll().ItemName("Test sheet").RowsCount)

        templates.Remove(sheet)
        Assert.Equal(2, templates.Count)
        Assert.Null(New C_PageLabelsEng().GetPagesLabelsAll().ItemName("Test sheet"))
        File.Delete(templatesFile)
    End Sub
End Class
