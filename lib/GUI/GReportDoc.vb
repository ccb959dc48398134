Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The program's report object: the layout file, the formulas ("Name='text'") and parameters
''' ("Name;value;TRUE") of the main report and of each subreport, the data source connection and the
''' destination; setting Action to 1 runs the report through the report engine.
''' </summary>
Public Class GReportDoc
    ''' <summary>Numbered values of the report being changed, set by index.</summary>
    Public Class GValueList
        Private ReadOnly Doc As GReportDoc
        Private ReadOnly Kind As Integer

        Friend Sub New(ByVal d As GReportDoc, ByVal k As Integer)
            Doc = d
            Kind = k
        End Sub

        Default Public Property Item(ByVal Index As Integer) As String
            Get
                Dim l As SortedDictionary(Of Integer, String) = Doc.Current(Kind)
                If l.ContainsKey(Index) Then Return l(Index)
                Return ""
            End Get
            Set(ByVal Value As String)
                Doc.Current(Kind)(Index) = Value
            End Set
        End Property
    End Class

    Public ReportFileName As String = ""
    Public ReportTitle As String = ""
    Public WindowTitle As String = ""
    Public WindowState As System.Windows.Forms.FormWindowState
    Public Destination As GReportViewer.DestinationEnum
    Private Connects As New Dictionary(Of String, String)
    ''' <summary>The subreport that the following formulas and parameters go to; "" is the main report.</summary>
    Public SubreportToChange As String = ""
    ''' <summary>The file the last run wrote.</summary>
    Public OutputFile As String = ""

    ' Per (sub)report: 0 = formulas, 1 = parameters.
    Private Values As New Dictionary(Of String, SortedDictionary(Of Integer, String)())

    Friend Function Current(ByVal Kind As Integer) As SortedDictionary(Of Integer, String)
        If Not Values.ContainsKey(SubreportToChange) Then
            Values(SubreportToChange) = {New SortedDictionary(Of Integer, String), New SortedDictionary(Of Integer, String)}
        End If
        Return Values(SubreportToChange)(Kind)
    End Function

    ''' <summary>The ODBC connection ("DSN=..;UID=..;PWD=..;") of the report being changed; Reset keeps it.</summary>
    Public Property Connect() As String
        Get
            Return If(Connects.ContainsKey(SubreportToChange), Connects(SubreportToChange), "")
        End Get
        Set(ByVal Value As String)
            Connects(SubreportToChange) = Value
        End Set
    End Property

    Public ReadOnly Property FFormulas() As GValueList
        Get
            Return New GValueList(Me, 0)
        End Get
    End Property

    Public ReadOnly Property ParameterFields() As GValueList
        Get
            Return New GValueList(Me, 1)
        End Get
    End Property

    Public Sub set_FFormulas(ByVal Index As Integer, ByVal Value As String)
        Current(0)(Index) = Value
    End Sub

    Public Sub set_ParameterFields(ByVal Index As Integer, ByVal Value As String)
        Current(1)(Index) = Value
    End Sub

    ''' <summary>Forgets the formulas, parameters and subreport choice of the last report.</summary>
    Public Sub Reset()
        Values.Clear()
        SubreportToChange = ""
    End Sub

    ''' <summary>1 runs the report: the engine reads the layout and the data and sends it to Destination.</summary>
    Public WriteOnly Property Action() As Integer
        Set(ByVal Value As Integer)
            If Value = 1 Then Run()
        End Set
    End Property

    Private Sub Run()
        Dim Report As New ReportDocument
        Report.Load(ReportFileName.Replace("\", "/"))
        Report.SetTitle(ReportTitle)
        For Each s As String In Connects.Keys
            Report.SetConnection(s, Connects(s))
        Next
        For Each s As String In Values.Keys
            For Each f As String In Values(s)(0).Values
                Dim p As Integer = f.IndexOf("="c)
                If p > 0 Then Report.SetFormula(s, f.Substring(0, p), f.Substring(p + 1))
            Next
            For Each f As String In Values(s)(1).Values
                Dim parts() As String = f.Split(";"c)
                Report.SetParameterValue(s, parts(0), If(parts.Length > 1, parts(1), ""))
            Next
        Next
        Dim dir As String = (New GBasic.GBGlobal).GB.GPath.Replace("\", "/") & "/PRINT"
        IO.Directory.CreateDirectory(dir)
        OutputFile = IO.Path.Combine(dir, IO.Path.GetFileNameWithoutExtension(Report.FileName) & ".txt")
        Report.Output(Destination.ToString(), OutputFile)
    End Sub
End Class
