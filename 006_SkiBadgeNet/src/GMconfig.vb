''' <summary>
''' Reads and writes key=value pairs in an INI-style text file whose path Init stores, so Init must
''' run first. Every call reloads the whole file: ReadString and WriteString load the text, and
''' FindKeyDirect locates the section and key by character position. The typed Read and Write
''' methods convert values to and from text on top of those two. A write rebuilds the full text with
''' one line changed or added, then rewrites the file from scratch.
''' </summary>
Friend Class GMconfig
    ''' <summary>
    ''' EFK_KEY_NOT_FOUND_IN_SECTION still gives an insertion point in pstart/pnext;
    ''' EFK_SECTION_NOT_FOUND gives none.
    ''' </summary>
    Private Enum EFINDKEY
        EFK_OK = 0
        EFK_KEY_NOT_FOUND_IN_SECTION
        EFK_SECTION_NOT_FOUND
    End Enum
    Private mvarName As String 'copie locale

    Public Sub Init(ByVal Name As String)
        mvarName = Name
    End Sub

    Public Function ReadBoolean(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Boolean, ByRef Value As Boolean) As Boolean
        Dim tmp As String
        tmp = ""
        If Not ReadString(Section, Key, tmp) Then
            Value = DefaultValue
            ReadBoolean = False
        Else
            tmp = tmp.ToUpper
            ' Matching is case-insensitive after ToUpper, but whole words only, so "YES" or "VRAI
            ' " with a trailing space falls back to the default and returns False.
            If (tmp = "VRAI" Or tmp = "TRUE" Or tmp = "1" Or tmp = "Y" Or tmp = "O") Then
                Value = True
                ReadBoolean = True
            ElseIf (tmp = "FAUX" Or tmp = "FALSE" Or tmp = "0" Or tmp = "N") Then
                Value = False
                ReadBoolean = True
            Else
                Value = DefaultValue
                ReadBoolean = False
            End If
        End If

    End Function

    Public Function ReadInteger(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Short, ByRef Value As Short) As Boolean
        Dim tmp As String
        tmp = ""
        If Not ReadString(Section, Key, tmp) Then
            Value = DefaultValue
            ReadInteger = False
        Else
            ' Val reads leading numeric text and stops at the first other character, so "12abc"
            ' gives 12 and "abc" gives 0, both reported as success.
            Value = Val(tmp)
            ReadInteger = True
        End If
    End Function

    Public Function ReadLong(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Integer, ByRef Value As Integer) As Boolean
        Dim tmp As String
        tmp = ""
        If Not ReadString(Section, Key, tmp) Then
            Value = DefaultValue
            ReadLong = False
        Else
            Value = Val(tmp)
            ReadLong = True
        End If
    End Function

    Public Function ReadDouble(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Double, ByRef Value As Double) As Boolean
        Dim tmp As String
        tmp = ""
        If Not ReadString(Section, Key, tmp) Then
            Value = DefaultValue
            ReadDouble = False
        Else
            Value = Val(tmp)
            ReadDouble = True
        End If
    End Function

    Public Function WriteBoolean(ByVal Section As String, ByVal Key As String, ByRef Value As Boolean) As Boolean
        Return WriteString(Section, Key, Str(Value))
    End Function

    Public Function WriteInteger(ByVal Section As String, ByVal Key As String, ByRef Value As Short) As Boolean
        Return WriteString(Section, Key, Trim(Str(Value)))
    End Function

    Public Function WriteLong(ByVal Section As String, ByVal Key As String, ByRef Value As Integer) As Boolean
        Return WriteString(Section, Key, Trim(Str(Value)))
    End Function

    Public Function WriteDouble(ByVal Section As String, ByVal Key As String, ByRef Value As Double) As Boolean
        ' Str puts a leading space before non-negative numbers, which Trim removes, and always
        ' uses a period, which Val reads back: 2.5 is stored as "2.5" in any locale.
        Return WriteString(Section, Key, Trim(Str(Value)))
    End Function

    Public Function WriteDate(ByVal Section As String, ByVal Key As String, ByVal Value As Date) As Boolean
        ' Format with no pattern gives the culture's general date text, which ReadDate parses back
        ' with IsDate and CDate.
        Return WriteString(Section, Key, Format(Value))
    End Function

    Public Function ReadDate(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Object) As Object
        Dim tmp As String
        tmp = ""
        ReadDate = DefaultValue
        If Not ReadString(Section, Key, tmp) Then
            Exit Function
        End If
        If Not IsDate(tmp) Then
            Exit Function
        End If
        ReadDate = CDate(tmp)
    End Function

    Public Function ReadString(ByVal Section As String, ByVal Key As String, ByRef Value As String) As Boolean
        Dim st As String
        Dim hdlFile As Short
        Dim result As EFINDKEY
        Dim pstart As Integer, pnext As Integer

        hdlFile = FreeFile()
        ' Open and read errors are ignored, so a missing or locked file leaves st empty. The
        ' lookup then finds no section, Value is left as passed in, and the function returns
        ' False.
        On Error Resume Next
        FileOpen(hdlFile, mvarName, OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
        st = InputString(hdlFile, LOF(hdlFile))
        FileClose(hdlFile)
        On Error GoTo 0

        'st contient maintenant le fichier .ini à analyser
        result = FindKeyDirect(st, Section, Key, Value, pstart, pnext)

        Return (result = EFINDKEY.EFK_OK)
    End Function

    Public Function WriteString(ByVal Section As String, ByVal Key As String, ByRef Value As String) As Boolean
        Dim st As String
        Dim pstart As Integer
        Dim pnext As Integer
        Dim result As EFINDKEY
        Dim hdlFile As Short
        Dim ne_pas_fermer As Boolean
        Dim newst As String

        st = ""
        On Error Resume Next
        hdlFile = FreeFile()
        FileOpen(hdlFile, mvarName, OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
        ' Error 53 is file-not-found: a missing file is treated as empty so the write creates it,
        ' and ne_pas_fermer skips closing a handle that never opened. Any other open error returns
        ' False.
        If Err.Number = 0 Then
            st = InputString(hdlFile, LOF(hdlFile))

            If Err.Number <> 0 Then
                FileClose(hdlFile)
                Exit Function
            End If
        ElseIf Err.Number = 53 Then
            ne_pas_fermer = True
        Else
            Exit Function
        End If

        On Error GoTo 0
        'st contient maintenant le fichier .ini à analyser
        Dim dummy As String
        ' Every line must end with a line feed so that pnext for a key on the last line lands past
        ' its end and an appended section starts on a new line.
        If st <> "" And Right(st, 1) <> vbLf Then
            st = st & vbCrLf
        End If

        dummy = ""
        result = FindKeyDirect(st, Section, Key, dummy, pstart, pnext)

        ' On a match, the old line from pstart to pnext - 1 is replaced. If the section lacks the
        ' key, pstart equals pnext and the line is inserted there: writing y=5 into A of
        ' "[A]\r\nx=1\r\n[B]\r\n" puts "y=5\r\n" just before "[B]".
        If result = EFINDKEY.EFK_OK Or result = EFINDKEY.EFK_KEY_NOT_FOUND_IN_SECTION Then
            'remplacement d'une valeur existante
            newst = Left(st, pstart - 1) & Key & "=" & Value & vbCrLf & Mid(st, pnext)
        Else
            'ajout d'un nouveau couple (cle=valeur)
            newst = st & "[" & Section & "]" & vbCrLf & Key & "=" & Value & vbCrLf
        End If

        ' The read handle stays open until the new text is built, so the file stays locked
        ' meanwhile. Errors from here on surface only through the final Err.Number check.
        On Error Resume Next
        If Not ne_pas_fermer Then
            FileClose(hdlFile)
        End If

        hdlFile = FreeFile()
        FileOpen(hdlFile, mvarName, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

        Print(hdlFile, newst)
        FileClose(hdlFile)

        Return (Err.Number = 0)
    End Function

    ''' <summary>
    ''' Scans line by line: np is the line start, n the line feed ending it, and linelen the length
    ''' without CR. Only the first section whose name matches exactly (case-sensitive) is searched.
    ''' </summary>
    Private Function FindKeyDirect(ByVal st As String, ByVal Section As String, ByVal Key As String, ByRef Value As String, ByRef pstart As Integer, ByRef pnext As Integer) As EFINDKEY
        Dim n As Integer, np As Integer, linelen As Integer
        Dim nc, nv As Integer
        Dim dernlignesection As String
        Dim sectionfound, endoffile As Boolean

        n = 0
        Do
            np = n + 1
            n = InStr(np, st, vbLf) 'recherche du debut de la prochaine ligne
            ' The last line has no line feed, so n = Len(st) and a key found there gets pnext =
            ' Len(st) + 1.
            If n = 0 Then
                endoffile = True
                n = Len(st)
                linelen = n - np + 1
            Else
                linelen = n - np
                If linelen > 0 AndAlso Mid(st, np + linelen - 1, 1) = vbCr Then linelen = linelen - 1
            End If
            'ici: np = debut de ligne
            '     linelen = taille de la ligne
            dernlignesection = Mid(st, np, linelen)
            If Left(dernlignesection, 1) = "[" Then 'ligne commence par "[", c-à-d ligne = '[section]'
                ' A header after the target section means the key is absent; pstart = pnext = that
                ' header's start, so WriteString inserts at the end of the section.
                If sectionfound Then
                    pstart = np
                    pnext = pstart
                    Return EFINDKEY.EFK_KEY_NOT_FOUND_IN_SECTION
                End If

                nc = InStr(dernlignesection, "]")
                ' "[Prix]" gives nc = 6 and name Mid(2, 4) = "Prix"; a header without "]" takes
                ' the rest of the line as its name.
                If nc = 0 Then nc = Len(dernlignesection) + 1 'erreur de syntaxe, on avait que le '[' sur la ligne
                If Mid(dernlignesection, 2, nc - 2) = Section Then 'on a trouvé la bonne section
                    sectionfound = True
                End If
            ElseIf Left(dernlignesection, 1) <> ";" And sectionfound Then 'la ligne est une clé dans la section actuelle
                nv = InStr(dernlignesection, "=")
                If nv > 0 Then
                    ' The key is the exact text before the first "=" with no trimming, so "Key =
                    ' v" does not match Key. The value is everything after it, also untrimmed.
                    If Left(dernlignesection, nv - 1) = Key Then 'on a trouvé la bonne clé
                        pstart = np
                        pnext = n + 1
                        Value = Mid(dernlignesection, nv + 1)
                        Return EFINDKEY.EFK_OK
                    End If
                End If
            End If
        Loop Until endoffile
        If sectionfound Then
            ' The target section is the last one in the file, so the insertion point is the end of
            ' the text.
            pstart = Len(st) + 1
            pnext = pstart
            FindKeyDirect = EFINDKEY.EFK_KEY_NOT_FOUND_IN_SECTION
        Else
            FindKeyDirect = EFINDKEY.EFK_SECTION_NOT_FOUND
        End If
    End Function
End Class
