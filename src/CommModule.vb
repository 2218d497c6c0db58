''' <summary>
''' Provides shared helpers: date and time stamps read from the database server, a division guarded
''' against zero, reversible character-shift transforms for text and passwords, a lookup of branch
''' configuration values, and the tag parser used to unpack session parameters. The date helpers and
''' GetProp query through the same dsnCompType and dsnCompStr fields as the rest of the program, so
''' they depend on those being set first.
''' </summary>
Module CommModule
    Dim mQuery As String

    ''' <summary>
    ''' Reads the date from the server's getdate rather than the local clock, so stamps written
    ''' through these helpers follow the server's time.
    ''' </summary>
    Public Function GetTodayDate() As Date
        mQuery = "select format(getdate(),'yyyy-MM-dd') as todaydate "
        GetTodayDate = GetItem(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Function GetTodayTime() As Date
        mQuery = "select format(getdate(),'HH:mm:ss') as todaydate "
        GetTodayTime = GetItem(dsnCompType, dsnCompStr, mQuery)
    End Function

    ''' <summary>
    ''' Returns year, month, day, hour, minute and second as 14 digits with no separators.
    ''' </summary>
    Public Function GetTodayDTTM() As String
        mQuery = "select format(getdate(),'yyyyMMddHHmmss') as todaydate "
        GetTodayDTTM = GetItem(dsnCompType, dsnCompStr, mQuery)
    End Function

    ''' <summary>
    ''' Returns 0 instead of dividing when either operand is zero, so calcDiv(5, 0) gives 0 rather
    ''' than infinity.
    ''' </summary>
    Public Function calcDiv(ByVal f_numeric1 As Double, ByVal f_numeric2 As Double) As Double
        If f_numeric1 <> 0 And f_numeric2 <> 0 Then
            calcDiv = f_numeric1 / f_numeric2
        Else
            calcDiv = 0
        End If
    End Function

    ''' <summary>
    ''' Reverses EncText by lowering each character code by 10, so K (75) becomes A (65).
    ''' </summary>
    Public Function DecText(ByVal mtext) As String
        Dim mdectext As String

        Dim j As Integer
        Dim mstr As Integer
        Dim mend As Integer

        mdectext = ""
        mstr = 1
        mend = mtext.ToString.Length

        For j = mstr To mend
            mdectext = mdectext & Chr(Asc(Mid(mtext, j, 1)) - 10)
        Next j

        DecText = mdectext

    End Function

    ''' <summary>
    ''' Raises each character code by 10, so A (65) becomes K (75).
    ''' </summary>
    Public Function EncText(ByVal mtext) As String
        Dim menctext As String

        Dim j As Integer
        Dim mstr As Integer
        Dim mend As Integer

        menctext = ""
        mstr = 1
        mend = mtext.ToString.Length

        For j = mstr To mend
            menctext = menctext & Chr(Asc(Mid(mtext, j, 1)) + 10)
        Next j

        EncText = menctext

    End Function

    ''' <summary>
    ''' Upper-cases each character and then raises its code by 1, so ab becomes BC. Case is lost,
    ''' and DecPwd returns the upper-case form AB.
    ''' </summary>
    Public Function EncPwd(ByVal m_pwd) As String
        Dim mpassword As String
        Dim i As Integer, lenm_pwd As Integer


        mpassword = ""
        lenm_pwd = Len(m_pwd)

        For i = 1 To lenm_pwd
            mpassword = mpassword & Chr(Asc(UCase(Mid(m_pwd, i, 1))) + 1)
        Next i

        Return mpassword

    End Function

    ''' <summary>
    ''' Upper-cases each character and lowers its code by 1, which reverses EncPwd for upper-case
    ''' results.
    ''' </summary>
    Public Function DecPwd(ByVal m_pwd) As String
        Dim mpassword As String
        Dim i As Integer, lenm_pwd As Integer


        mpassword = ""
        lenm_pwd = Len(m_pwd)

        For i = 1 To lenm_pwd
            mpassword = mpassword & Chr(Asc(UCase(Mid(m_pwd, i, 1))) - 1)
        Next i

        DecPwd = mpassword

    End Function

    ''' <summary>
    ''' Loads all of adconfig on each call and returns propvalue from the first row whose brancode,
    ''' read through Val, equals bran_code and whose propname equals the upper-cased prop_name. An
    ''' empty string means no row matched.
    ''' </summary>
    Public Function GetProp(ByVal bran_code As Decimal, ByVal prop_name As String) As String
        Dim dtconfig As DataTable
        dtconfig = GetData(dsnCompType, dsnCompStr, "select * from adconfig")
        GetProp = ""
        For i As Integer = 0 To dtconfig.Rows.Count - 1
            If (bran_code = Val(dtconfig.Rows(i)("brancode"))) And (UCase(prop_name) = dtconfig.Rows(i)("propname")) Then
                GetProp = dtconfig.Rows(i)("propvalue")
                Exit For
            End If
        Next
        Return GetProp
    End Function

    ''' <summary>
    ''' Returns the text between the first occurrence of m_elementfm and the first occurrence of
    ''' m_elementto, both searched case-insensitively. The result is empty when an argument is
    ''' blank, the opening tag is missing, or nothing lies before the closing tag.
    ''' </summary>
    Public Function GetElement(ByVal m_string As String, ByVal m_elementfm As String, ByVal m_elementto As String) As String
        Dim mlength As Decimal, mstart As Decimal, mend As Decimal

        '//Extract Starting/Validate Position of Element.........
        GetElement = ""
        If IsDBNull(m_string) = True Or IsDBNull(m_elementfm) = True Or IsDBNull(m_elementto) = True Then Exit Function
        If Len(Trim(m_string)) <= 0 Or Len(Trim(m_elementfm)) <= 0 Or Len(Trim(m_elementto)) <= 0 Then Exit Function
        If Len(Trim(m_string)) <= Len(Trim(m_elementfm)) Then Exit Function

        If (UCase(m_string).Contains(UCase(m_elementfm))) Then
            mstart = m_string.ToUpper.IndexOf(UCase(m_elementfm))
            ' IndexOf is zero-based while Mid is one-based, hence the +1. For <A>xy</A>, the
            ' opening tag at 0 gives mstart 4, the closing tag at 5 gives mend 5, and the length
            ' 5-4+1 is 2, so Mid returns xy.
            mstart = mstart + Len(m_elementfm) + 1

            mend = m_string.ToUpper.IndexOf(UCase(m_elementto))

            '//Extract Length of Required Element.....
            mlength = mend - mstart + 1
            ' A missing closing tag gives mend -1, and an empty element such as <A></A> gives mend
            ' 3 against mstart 4. Both cases return the empty result.
            If mend >= mstart Then
                Return Mid(m_string, mstart, mlength)
            Else
                Return ""
            End If
        Else
            Return ""
        End If


    End Function

End Module
