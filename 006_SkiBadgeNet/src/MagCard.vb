''' <summary>
''' Holds the magnetic card used in a sale: its data comes from the first line of a text file
''' (SelectMagCard) or from a key card (DoMoneticKeycard). ShowMagCard checks it through the automat
''' and fills CardInfo. It also records which source was used, so it must run before UpdateMagCard,
''' which saves the updated data to the key card or to a new numbered text file.
''' </summary>
Friend Module MagCard
    Public CardInfo As New GAutomat.GCardInfo
    Public CurrentMagCardFilename As String
    Public strDataMagCard As String
    Dim bKeyCardInUse As Boolean

    Public Function DoMoneticKeycard() As Boolean

        DoMoneticKeycard = ShowMagCard(True)

    End Function

    Public Function SelectMagCard(ByVal strFilename As String) As Boolean
        Dim hdlFile As Short

        CurrentMagCardFilename = strFilename

        'READ CARD VALUE
        hdlFile = FreeFile()
        FileOpen(hdlFile, strFilename, OpenMode.Input)
        Try
            strDataMagCard = LineInput(hdlFile)
        Finally
            FileClose(hdlFile)
        End Try

        ' Only the first line of the file is kept, with surrounding spaces trimmed.
        strDataMagCard = Trim(strDataMagCard)
        Return ShowMagCard(False)

    End Function

    Public Sub UpdateMagCard(ByVal bTicketSold As Boolean)
        Dim bRewriteFile As Boolean


        'This function is called after the validating of a ticket or when
        'the sale is canceled.  The Magnetic Card information is updated and
        'saved on the card.

        If Aut.UpdateMagCard(strDataMagCard, bTicketSold, bRewriteFile) Then
            ' Set by the last ShowMagCard call; nothing is written when Aut.UpdateMagCard returns
            ' False.
            If bKeyCardInUse Then
                If Not Aut.WriteKeyCard() Then
                    MsgBox("Error WriteKeyCard " & Aut.GetLastError)
                End If
            Else
                RewriteMagCard()
            End If
        End If
    End Sub

    Private Function ShowMagCard(ByVal bKeyCard As Boolean) As Boolean
        Dim Res As Boolean
        Dim cr As GAutomat.GDeclaration.ECheckMagCard
        Dim ErrorRes As String = String.Empty


        'Shows the required info
        bKeyCardInUse = bKeyCard
        ' Key-card mode starts from empty data, discarding any text left from an earlier file
        ' selection.
        If bKeyCard Then
            strDataMagCard = ""
        End If
        cr = Aut.CheckMagCard(GGlobal.CurrentLanguage, strDataMagCard, CardInfo, GGlobal.CurrentValidityDate, ErrorRes)
        If cr <> GAutomat.GDeclaration.ECheckMagCard.CMG_OK Then
            MsgBox("Erreur carte  cr=" & cr.ToString() & " " & ErrorRes)
        Else
            Res = True
        End If
        Return Res
    End Function

    Private Sub RewriteMagCard()
        Dim newfile As String
        Dim pos As Short
        Dim lNumber As Short
        Dim hdlFile As Short

        newfile = CurrentMagCardFilename
        pos = InStrRev(CurrentMagCardFilename, ".")
        ' "C:\cards\card_3.dat" drops ".dat" (a dot counts only after the last separator), its
        ' numeric suffix 3 is removed, and "C:\cards\card_4.txt" is written; "card.txt" becomes
        ' "card_1.txt". The source file and CurrentMagCardFilename stay unchanged.
        If pos > Math.Max(InStrRev(CurrentMagCardFilename, "\"), InStrRev(CurrentMagCardFilename, "/")) Then newfile = Left(CurrentMagCardFilename, pos - 1)
        pos = InStrRev(newfile, "_")
        If pos > Math.Max(InStrRev(newfile, "\"), InStrRev(newfile, "/")) AndAlso IsNumeric(Mid(newfile, pos + 1)) Then
            lNumber = Val(Mid(newfile, pos + 1))
            newfile = Left(newfile, pos - 1)
        End If
        newfile = newfile & "_" & CStr(lNumber + 1) & ".txt"
        hdlFile = FreeFile()
        FileOpen(hdlFile, newfile, OpenMode.Output)
        PrintLine(hdlFile, strDataMagCard)
        FileClose(hdlFile)

    End Sub

End Module
