Imports ExcelDataReader

''' <summary>
''' Reads the cells of a customer's follow-up sheet (the first sheet of the workbook).
''' </summary>
Public Class GContractFollowupReader
    Implements IDisposable

    Private ReadOnly Rows As New List(Of Object())

    ''' <summary>Reads the whole first sheet of the customer's workbook.</summary>
    Public Sub Open(ByVal Customer As GData.GContractCustomer)
        Rows.Clear()
        Dim File As String = GContractFollowup.FileOf(Customer.Code.Value)
        If File Is Nothing Then Throw New IO.FileNotFoundException("No follow-up sheet", Customer.Code.Value)
        Using Stream As IO.FileStream = IO.File.Open(File, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read),
              Reader As IExcelDataReader = ExcelReaderFactory.CreateReader(Stream)
            While Reader.Read()
                Dim Cells(Reader.FieldCount - 1) As Object
                Reader.GetValues(Cells)
                Rows.Add(Cells)
            End While
        End Using
    End Sub

    ''' <summary>The text of a cell ("" when it is empty or outside the sheet).</summary>
    Public Function Read(ByVal Row As GContractFollowup.RowEnum, ByVal Column As GContractFollowup.ColumnEnum) As String
        Dim r As Integer = CInt(Row) - 1, c As Integer = CInt(Column) - 1
        If r >= Rows.Count OrElse c >= Rows(r).Length OrElse Rows(r)(c) Is Nothing Then Return ""
        Return Convert.ToString(Rows(r)(c))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Rows.Clear()
    End Sub
End Class
