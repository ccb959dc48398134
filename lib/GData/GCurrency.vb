''' <summary>
''' A currency of the TCurrency table: its codes, display format and Rate, the value of one unit in
''' the main currency.
''' </summary>
Partial Public Class GCurrency
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public CodeAlpha As New GBasic.GBString
    Public CFormat As New GBasic.GBString
    Public WithBlank As New GBasic.GBBoolean
    Public SymbolFirst As New GBasic.GBBoolean
    Public Rate As New GBasic.GBDouble

    Friend Sub Read(ByVal rs As GBasic.GMDBResultSet)
        Code.SQLToVB(rs.rdoColumns("Code").Value)
        Label.SQLToVB(rs.rdoColumns("Label").Value)
        CodeAlpha.SQLToVB(rs.rdoColumns("CodeAlpha").Value)
        CFormat.SQLToVB(rs.rdoColumns("Format").Value)
        WithBlank.SQLToVB(rs.rdoColumns("WithBlank").Value)
        SymbolFirst.SQLToVB(rs.rdoColumns("SymbolFirst").Value)
        Rate.SQLToVB(rs.rdoColumns("Rate").Value)
        CodeIso.SQLToVB(rs.rdoColumns("CodeIso").Value)
        ExternalRef.SQLToVB(rs.rdoColumns("ExternalRef").Value)
    End Sub

    ''' <summary>Amount in this currency converted into Target; False when a rate is missing.</summary>
    Public Function Convert(ByVal Amount As Double, ByVal Target As GCurrency, ByRef Result As Double) As Boolean
        If Target Is Nothing OrElse Target.Rate.Value = 0 OrElse Rate.Value = 0 Then Return False
        Result = Math.Round(Amount * Rate.Value / Target.Rate.Value, 2)
        Return True
    End Function

    ''' <summary>Amount in CFormat with the symbol (CodeAlpha) before or after it.</summary>
    Public Function FormatCurrency(ByVal Amount As Double, ByVal WithSymbol As Boolean) As String
        Dim s As String = Format(Amount, If(CFormat.Value = "", "0.00", CFormat.Value))
        If Not WithSymbol Then Return s
        Dim sep As String = If(WithBlank.Value, " ", "")
        Return If(SymbolFirst.Value, CodeAlpha.Value & sep & s, s & sep & CodeAlpha.Value)
    End Function
End Class
