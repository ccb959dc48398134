Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports GBasic
Imports GBasicCS
Imports GDevice


''' <summary>
''' Driver for a 20-column, two-line display. Each call to Display redraws both lines.
''' </summary>
Public Class GGDCitizen
    Inherits GDisplayDriver



    Public InitOK As Boolean ' the display init commands were sent

    Private _comm As SerialPort ' the COM port if opened, else Nothing

    Public Sub New(ByVal [Display] As GDisplay)

        MyBase.New(Display)
    End Sub

    Public Overrides Function Init() As Boolean
        ' Once the setup commands have gone out, further calls return at once and leave the open
        ' port as it is.
        If InitOK Then Return True

        Dim OneError As Boolean = True
        Dim ErrorMessage As String = ""
        Dim Channel As String = ""

        If Not GBasicGBGlobal_definst.GB.Init(OneError, ErrorMessage, Channel) Then
            Return False
        End If

        ' The port name is the text before the first comma, or the whole parameter if there is
        ' none. For example, "COM1,2400" gives "COM1".
        Dim Ix As Integer = InStr(m_Display.Param, ",") ' ex: COM1:2400bps
        If Ix = 0 Then Ix = Len(m_Display.Param) + 1
        Dim Canal As String = Left$(m_Display.Param, Ix - 1) ' COM1

        _comm = New System.IO.Ports.SerialPort
        Try
            With _comm
            .PortName = Canal
            ' The speed is always 9600, whatever the parameter says after the comma.
            .BaudRate = 9600
            .Parity = System.IO.Ports.Parity.None
            .DataBits = 8
            .StopBits = System.IO.Ports.StopBits.One
            .DtrEnable = True
            .RtsEnable = True
            .Open()
            End With
        Catch ex As Exception
            GBasicGBGlobal_definst.GB.Error.InitWithStringAndLog(GBasicCS.TraceLevel.ERR, "Erreur lors de l'initialisation de l'afficheur Citizen", "GGDCitizen", "Init", Canal, ex.ToString)
            ' With no port, every Send returns without writing, so Display and Clear do nothing.
            _comm = Nothing
            Return False
        End Try

        ' These commands must follow Open. Send only reports its errors, so InitOK is still set if
        ' a write fails.
        Send(Chr(27) & "fA")  ' flow (pause display) off
        Send(Chr(27) & "c0") ' automatic Line feed (and Cariage Return if the char is a linefeed) enabled
        Send(Chr(27) & Chr(17)) ' no display cursor, no Blink
        Send(Chr(12)) ' clear

        Send(Chr(27) & "_" & Chr(0))  ' align on left

        Send(Chr(27) & "*" & Chr(4)) ' font 4x7

        InitOK = True

        Return True
    End Function

    ''' <summary>
    ''' SerialPort.Write(String) encodes with the port's Encoding, which is ASCII by default. So
    ''' characters above 127 must go through the byte overload.
    ''' </summary>
    Public Sub Send(ByVal s As String)
        If _comm Is Nothing Then Return

        Try
            _comm.Write(s)
        Catch ex As Exception
            GBasicGBGlobal_definst.GB.Error.InitWithString("GGDCitizen Send Error", GBasic.GDeclaration.EErrorLevel.Alert, "GGDCitizen", "Send", m_Display.Param, ex.ToString, 0, "")
        End Try
    End Sub

    Public Sub Send(ByVal arr() As Byte)
        If _comm Is Nothing Then Return

        Try
            _comm.Write(arr, 0, arr.Length)
        Catch ex As Exception
            GBasicGBGlobal_definst.GB.Error.InitWithStringAndLog(GBasicCS.TraceLevel.ERR, "GGDCitizen Send Error", "GGDCitizen", "Send", m_Display.Param, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A second Dispose is harmless because ClosePort leaves _comm as Nothing.
    ''' </summary>
    Public Overrides Sub Dispose()
        ClosePort()
        System.GC.SuppressFinalize(Me)
    End Sub

    Private Sub ClosePort()
        If _comm Is Nothing Then Return

        If _comm.IsOpen Then
            ' The display is blanked before closing, while the port can still be written.
            Clear()
            _comm.Close()
        End If

        _comm = Nothing

    End Sub

    Public Overrides Function Clear() As Boolean
        Send(Chr(12)) ' clear
        Return True
    End Function

    Public Overrides Function Display(ByVal Line1 As String, ByVal Line2 As String) As Boolean
        Dim CharLine1 As String = Left$(Line1 & Space(20), 20)
        Dim CharLine2 As String = Right$(Space(20) & Line2, 20)

        Send(Chr(12)) ' clear
        Send(Chr(13)) ' carriage return
        ' Both lines go out as one 40-byte write with no line break between them.
        Send(ConvertToAscii(CharLine1 & CharLine2))

        Return True
    End Function

    Private Function ConvertToAscii(input As String) As Byte()

        ' Byte 160 is what the display gets for a-acute, so a non-breaking space must not pass
        ' through unchanged.
        input = input.Replace(Chr(160), " "c) ' espace bizzare affichée par un espace
        input = input.Replace("€"c, "E"c) ' on remplace le sigle EURO par un E

        ' One byte per character. An empty string gives an empty array.
        Dim arr(input.Length - 1) As Byte
        For i As Integer = 0 To input.Length - 1

            Dim s As String = input(i)

            ' Asc gives the ANSI code. Any code without a case is sent unchanged.
            Select Case Asc(s)

                Case 128 ' €
                    s = "E"

                Case 129
                    s = " "

                Case 130 ' virgule simple
                    s = ","

                Case 131 ' petite f
                    s = Chr(159)


                Case 138 ' majuscule S trema
                    s = "S"

                Case 142 ' majuscule z trema
                    s = "Z"


                Case 154 ' petite s trema
                    s = "s"

                Case 158 ' petite z trema
                    s = "z"


                Case 159 ' majuscule Y trema
                    s = "Y"

                Case 161 ' point d'exclamation renversé
                    s = Chr(173)


                Case 163 ' livre
                    s = Chr(156)

                Case 165 ' yen
                    s = Chr(157)

                Case 171 ' ««
                    s = Chr(174)

                Case 176, 186 ' degré °
                    s = Chr(248)

                Case 177 ' plus ou moins ±
                    s = Chr(241)

                Case 178 ' mise a un carré ²
                    s = Chr(253)

                Case 187 ' »»
                    s = Chr(175)


                Case 188 ' 1/4
                    s = Chr(172)

                Case 189 ' 1/2
                    s = Chr(171)


                Case 191 ' point d'interrogation renversé
                    s = Chr(168)

                Case 192, 193, 194, 195, 196, 197 ' A accent aigu, circonflexe, etc
                    s = "A"

                Case 199 ' C cedille
                    s = Chr(128)

                Case 200, 201, 202, 203 ' E accent aigu, circonflexe, etc
                    s = "E"

                Case 204, 205, 206, 207 ' I accent aigu, circonflexe, etc
                    s = "I"

                Case 209 ' N tilde
                    s = Chr(165)

                Case 210 ' O accent grave
                    s = Chr(149)

                Case 211 ' O accent aigu
                    s = Chr(162)

                Case 214 ' O trema
                    s = Chr(153)

                Case 217, 218, 219, 220 ' U accent grave, aigu, etc
                    s = "U"

                Case 221 ' Y accent aigu
                    s = "Y"

                Case 224  ' a accent grave
                    s = Chr(133)


                Case 225 ' a accent aigu
                    s = Chr(160)

                Case 226, 227 ' a accent circonflexe, tilde
                    s = "a"

                Case 228 ' a trema
                    s = Chr(132)

                Case 229 ' a rond
                    s = Chr(134)

                Case 230 ' ae
                    s = Chr(145)

                Case 231 ' c cedille
                    s = Chr(135)

                Case 232 ' e accent grave
                    s = Chr(138)

                Case 233 ' e accent aigu
                    s = Chr(130)

                Case 234 ' e circonflexe
                    s = Chr(136)

                Case 235 ' e trema
                    s = Chr(137)

                Case 236 ' i accent grave
                    s = Chr(141)

                Case 237 ' i accent aigu
                    s = Chr(161)


                Case 238 ' i circonflexe
                    s = Chr(140)

                Case 239 ' i trema
                    s = Chr(139)

                Case 241 ' n tilde
                    s = Chr(164)

                Case 242 ' o accent grave
                    s = Chr(149)

                Case 243 ' o accent aigu
                    s = Chr(162)

                Case 244 ' o circonflexe
                    s = Chr(147)

                Case 246 ' o trema
                    s = Chr(148)

                Case 249 ' u accent grave
                    s = Chr(151)

                Case 250 ' u accent aigu
                    s = Chr(163)

                Case 251  ' u circonflexe
                    s = Chr(150)

                Case 252 ' u trema
                    s = Chr(129)

                Case 253 ' y accent aigu
                    s = "y"

                Case 255 ' y trema
                    s = Chr(152)

            End Select

            ' Chr and Asc use the same code page, so the byte sent is the number given to Chr.
            ' CByte throws if Asc returns a value outside 0 to 255.
            arr(i) = CByte(Asc(s))

        Next
        Return arr
    End Function

End Class
