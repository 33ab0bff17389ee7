Imports System.IO
Imports NPOI.SS.UserModel
Imports TSSFL.Net.Mail

''' <summary>
''' Checks reading recipients from Excel workbooks and saving typed CC recipients to one.
''' </summary>
Public Class ExcelTests
    Private Shared ReadOnly Folder As String = Path.Combine(Program.Home, "excel")

    ''' <summary>Writes a workbook (.xls or .xlsx by its name) with one sheet for each array of rows.</summary>
    Private Shared Function Book(ByVal name As String, ByVal ParamArray sheets As String()()()) As String
        ' Each String()() is one sheet and each String() is one row. A Nothing cell is not
        ' created, which leaves a blank cell.
        Directory.CreateDirectory(Folder)
        Dim fn As String = Path.Combine(Folder, name)
        Dim wb As IWorkbook = If(name.EndsWith(".xls"), New NPOI.HSSF.UserModel.HSSFWorkbook(), New NPOI.XSSF.UserModel.XSSFWorkbook())
        For Each rows As String()() In sheets
            Dim sh As ISheet = wb.CreateSheet()
            For r As Integer = 0 To rows.Length - 1
                Dim row As IRow = sh.CreateRow(r)
                For c As Integer = 0 To rows(r).Length - 1
                    If rows(r)(c) IsNot Nothing Then row.CreateCell(c).SetCellValue(rows(r)(c))
                Next
            Next
        Next
        Using fs As New FileStream(fn, FileMode.Create) : wb.Write(fs) : End Using
        Return fn
    End Function

    Private Shared Function Read(ByVal fn As String, ByRef err As String) As String()
        Dim mac As New TMailAddressCollection, e As String = Nothing
        ' The result goes through the local e because a ByRef parameter cannot be used inside a
        ' lambda. The read runs on the UI thread, where its message boxes are answered.
        UI.Run(Sub() e = ReadRecipientsFromFile(fn, False, mac))
        err = e
        ' Each recipient reads as "display name|address", and an empty name gives "|address".
        Return mac.Cast(Of Net.Mail.MailAddress).Select(Function(m) m.DisplayName & "|" & m.Address).ToArray()
    End Function

    <Fact>
    Public Sub ReadsAColumnOfAddressesAndNamesWithAddressesFromXlsAndXlsx()
        Program.Start()
        Dim err As String = Nothing
        For Each ext As String In {".xls", ".xlsx"}
            ' The workbook has a one-column sheet of addresses, a name-and-address sheet with one
            ' blank name, and a three-column row that the expected result leaves out.
            Dim fn As String = Book("recs" & ext,
                {({"ann@x.example"}), ({"bob@x.example"})},
                {({"Carl Dane", "carl@x.example"}), ({Nothing, "dora@x.example"})},
                {({"Eve", "eve@x.example", "three columns: skipped"})})
            Assert.Equal({"|ann@x.example", "|bob@x.example", "Carl Dane|carl@x.example", "|dora@x.example"}, Read(fn, err))
            Assert.Equal("", err)
            ' The first row may be a heading; an invalid address further down stops the send.
            Read(Book("bad" & ext, {({"Name", "Address"}), ({"Fay", "fay(at)x.example"})}), err)
            Assert.Equal(Nosa("found_invalid") & vbCrLf & Path.Combine(Folder, "bad" & ext) & ":fay(at)x.example", err)
        Next
    End Sub

    <Fact>
    Public Sub SavesTheTypedCCRecipientsAsXlsxThatReadBack()
        Program.Start()
        Dim fn As String = Path.Combine(Folder, "saved.xlsx")
        Directory.CreateDirectory(Folder)
        ' The file is deleted first, so the file read back can only come from this save.
        File.Delete(fn)
        Dim err As String = Nothing
        UI.Run(Sub()
                   My.Forms.Main.tbCC.Text = "Ann Lee <ann@x.example>, bob@x.example"
                   ' The path is typed into the save dialog, and no message boxes are answered.
                   UI.Choose(fn)
                   UI.Reply()
                   UI.Invoke(My.Forms.Main, "Buttons_Click", My.Forms.Main.bSaveRecCC, EventArgs.Empty)
               End Sub)
        ' The plain address comes back with "bob" as its display name.
        Assert.Equal({"Ann Lee|ann@x.example", "bob|bob@x.example"}, Read(fn, err))
    End Sub
End Class
