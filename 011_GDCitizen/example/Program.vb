''' <summary>
''' The host's part for the Citizen display driver: makes the GDisplay with its parameter (the
''' serial port, then the speed), the driver, Init, shows the two lines given and closes it.
''' Usage: GDCitizen.Example.exe port line1 line2
''' </summary>
Module Program
    Function Main(ByVal args() As String) As Integer
        If args.Length < 3 Then
            Console.WriteLine("usage: GDCitizen.Example.exe <serial port> <line 1> <line 2>")
            Return 2
        End If
        Dim display As New GDevice.GDisplay With {.Param = args(0) & ",9600"}
        Dim driver As New GGDCitizen(display)
        Dim ok As Boolean = driver.Init()
        Console.WriteLine("Init: " & ok)
        If Not ok Then
            Dim err As GBasic.GError = New GBasic.GBGlobal().GB.Error
            Console.WriteLine(err.message.Message & " " & err.Info & " " & err.Extra)
            Return 1
        End If
        Console.WriteLine("Display: " & driver.Display(args(1), args(2)))
        driver.Dispose()
        Return 0
    End Function
End Module
