Imports GDevice

''' <summary>
''' The host's part for the printer driver: makes the GPrinter with its parameter ("?" and the
''' print queue), the driver, Init, prints the status, then prints (or with "cancel" cancels) the
''' request read from the file given: lines Quantity=, Printed=, Code=, SerialNumber=, Specimen=,
''' then one field a line: FieldType;XPos;YPos;XDim;YDim;WritingDirection;Format;Style;Info.
''' Usage: GDrvWinPrinter.Example.exe request.txt [printer queue] [cancel]
''' </summary>
Module Program
    Function Main(ByVal args() As String) As Integer
        If args.Length < 1 Then
            Console.WriteLine("usage: GDrvWinPrinter.Example.exe <request file> [printer queue] [cancel]")
            Return 2
        End If
        Dim printer As New GPrinter With {.Param = "?" & If(args.Length > 1, args(1), "PDF") & ","}
        Dim driver As New GGDrvWinPrinter(printer)
        Dim errorMsg As String = ""
        If Not driver.Init(True, errorMsg) Then
            Console.WriteLine("Init failed: " & New GBasic.GBGlobal().GB.Error.message.Message)
            Return 1
        End If
        Console.WriteLine("GetStatus: " & driver.GetStatus().ToString())

        Dim request As New GRequest With {.CashDeskCode = "1", .LocalPrinterCode = printer.Param}
        For Each line As String In IO.File.ReadAllLines(args(0))
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Dim kv() As String = line.Split(New Char() {"="c}, 2)
            If kv.Length = 2 AndAlso Not kv(0).Contains(";") Then
                Select Case kv(0).Trim()
                    Case "Quantity" : request.Quantity = CInt(kv(1))
                    Case "Printed" : request.NumberOfPrinted = CInt(kv(1))
                    Case "Code" : request.Code = kv(1).Trim()
                    Case "SerialNumber" : request.SerialNumber.Value = kv(1).Trim()
                    Case "Specimen" : request.IsSpecimen = CBool(kv(1))
                End Select
                Continue For
            End If
            Dim f() As String = line.Split(New Char() {";"c}, 9)
            request.RFields.Add(New GRField With {.FieldType = CType([Enum].Parse(GetType(GDeclaration.EFieldType), f(0)), GDeclaration.EFieldType), .XPos = CInt(f(1)), .YPos = CInt(f(2)), .XDim = CInt(f(3)), .YDim = CInt(f(4)), .WritingDirection = CInt(f(5)), .Format = CInt(f(6)), .Style = CInt(f(7)), .Info = f(8)})
        Next

        Dim status As GDeclaration.ERequestStatus
        If args.Length > 2 AndAlso args(2) = "cancel" Then
            status = driver.Cancel(request)
        Else
            status = driver.Edit(request, "")
        End If
        Console.WriteLine("Status: " & status.ToString() & " " & request.StatusText)
        Console.WriteLine("Printed: " & request.NumberOfPrinted & "/" & request.Quantity)
        Return If(status = GDeclaration.ERequestStatus.EPrintFinished, 0, 1)
    End Function
End Module
