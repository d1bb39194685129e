' Exports address records shown in a grid to a CSV file. On load the grid is bound to oSeznamAdres
' and all rows are selected. Export asks for a target file and picks an encoding from the code
' page combo. It then writes a header of field keys taken from a new C_Address, an empty line, and
' one line per selected row.
Imports System.Text
Imports System.IO


Public Class frmExport


    Public FileName As String
    Private delimiter As String

    Public oSeznamAdres As New C_AddressGroup
    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' csv soubor
        SaveFileDialog1.Filter = "csv files|; *.csv"
        SaveFileDialog1.Title = "Select a csv file"
        ' zadani adresare vypsáni
        SaveFileDialog1.FileName = oSeznamAdres.GroupName
        ' nenastavuji sloupce
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = oSeznamAdres
        cbCodePage.SelectedIndex = 0
        ' Selecting everything up front means btnExport writes every row unless the user narrows
        ' the selection.
        DataGridView1.SelectAll()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click

        Dim oZaznamAdresy As C_Address
        Dim sw As StreamWriter
        Dim radek_csv As String
        Dim codepage As String
        delimiter = cbComma.Text
        ' Only an empty choice falls back to a comma; a tab or space is kept as the delimiter.
        If delimiter.Length < 1 Then
            delimiter = ","
        End If
        ' Cancelling the dialog exits before any writer is created, so no file is touched.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        codepage = cbCodePage.Text
        If codepage = "UTF8" Then
            sw = New StreamWriter(SaveFileDialog1.FileName, False, Encoding.UTF8)
        ElseIf codepage = "ISO-8859-2" Then

            sw = New StreamWriter(SaveFileDialog1.FileName, False, Encoding.GetEncoding("iso-8859-2"))

        ElseIf codepage = "Windows-1250" Then
            sw = New StreamWriter(SaveFileDialog1.FileName, False, Encoding.GetEncoding("Windows-1250"))
        Else
            ' Any other code page text uses the StreamWriter default, UTF-8 without a byte order
            ' mark.
            sw = New StreamWriter(SaveFileDialog1.FileName)
        End If
        Try
            radek_csv = ""
            oZaznamAdresy = New C_Address
            For Each adr In oZaznamAdresy.MemoryCollection
                ' Each field is followed by the delimiter, so three keys give "a,b,c," with a
                ' trailing delimiter. A delimiter inside a value becomes two spaces.
                radek_csv = radek_csv & adr.key.Replace(delimiter, "  ") & delimiter
            Next
            sw.WriteLine(radek_csv)
            radek_csv = ""
            sw.WriteLine(radek_csv)
            Dim row As DataGridViewRow
            For Each row In DataGridView1.SelectedRows
                oZaznamAdresy = TryCast(row.DataBoundItem, C_Address)
                If Not oZaznamAdresy Is Nothing Then
                    radek_csv = ""
                    For Each FieldName In oZaznamAdresy.MemoryCollection
                        radek_csv = radek_csv & oZaznamAdresy.Vlastnost(FieldName.Key).Replace(delimiter, "  ") & delimiter
                    Next
                End If
                sw.WriteLine(radek_csv)
            Next
        Finally
            ' Closing in Finally releases the file even if reading a field throws.
            sw.Close()
        End Try
    End Sub

End Class
