''' <summary>
''' Does the ERP shell's part and no more: builds the tag from App.config, asks MAINCLASS for the
''' User Profile form and keeps the message loop until it is closed.
''' </summary>
Module Program

    Sub Main()
        Dim mTag As String = ""
        For Each mKey As String In {"CTYPE", "CSTR", "CID", "BID", "UID", "MDES", "ACCESS"}
            mTag = mTag & "<" & mKey & ">" & ConfigurationManager.AppSettings(mKey) & "</" & mKey & ">"
        Next
        Application.Run(New ADUSERMANG_IXVOTIA.MAINCLASS().CallForm(mTag))
    End Sub

End Module
