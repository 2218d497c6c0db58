''' <summary>
''' Opens a lookup dialog for one of a fixed set of field keys and returns the value chosen in it.
''' HelpShow resets the shared sHelp* globals and, for the matching key, fills in a caption, column
''' widths, key and description column indexes, and a SQL select built from a base query, conditions
''' and a sort order. It then shows FindWind modally. Nothing is passed to the form directly:
''' everything goes through these module-level variables, which must be set before ShowDialog. The
''' result is read back from sHelpSele and sHelpText after the dialog returns.
''' </summary>
Module HelpModule

    ''' <summary>
    ''' Set False at the start of each call. HelpShow returns sHelpText only when this is True after
    ''' the dialog closes.
    ''' </summary>
    Public sHelpSele As Boolean
    ''' <summary>
    ''' True only when memVar matched one of the known keys, and it decides whether the dialog is
    ''' opened at all.
    ''' </summary>
    Public sHelpExst As Boolean
    Public sHelpText
    Public sHelpCapt
    Public sHelpRSet
    Public sshelptext
    Public sHelpColWidth As String
    Public sHelpCol As Integer
    Public sHelpDescCol As Integer
    Public sHelpQuery As String
    Public sHelpCond1 As String
    Public sHelpCond2 As String
    Public sHelpQuery2 As String
    Public sHelpOrder As String
    Public sHelpCurrValu
    Public sHelpColName As String
    Public sHelpRetuCol As String

    ''' <summary>
    ''' memVar picks the lookup and currValu is the fallback result, also stored in sHelpCurrValu.
    ''' retuCol is stored in sHelpRetuCol, and progName is upper-cased but not otherwise used here.
    ''' </summary>
    Function HelpShow(ByVal memVar As String, ByVal progName As String, ByVal currValu As String, ByVal retuCol As String) As String
        Dim RetValu As String
        Dim helpForm As FindWind
        ' Upper-casing makes the key match case-insensitive, so "brancode" and "BranCode" both
        ' reach the BRANCODE case.
        memVar = UCase(memVar)
        progName = UCase(progName)
        ' Clearing the selection, text and conditions on every call keeps a previous lookup's
        ' result or filters out of this one. sHelpQuery, sHelpOrder, sHelpColName, sHelpColWidth
        ' and sHelpDescCol are not reset here and change only when a case matches.
        sHelpSele = False
        sHelpText = ""
        sHelpExst = False
        ' The caption defaults to the key itself, and each case replaces it.
        sHelpCapt = memVar
        sHelpRSet = ""
        sHelpCurrValu = currValu
        sHelpCol = 0
        sHelpRetuCol = retuCol
        sHelpCond1 = ""
        sHelpCond2 = ""
        sHelpQuery2 = ""
        ' Every case follows one pattern: caption, sHelpExst = True, widths, column indexes, base
        ' query, conditions, order, then sHelpRSet. An unmatched key leaves sHelpExst False, so no
        ' dialog opens and currValu comes back unchanged.
        Select Case memVar
            Case "BRANCODE"
                sHelpCapt = "Find : Branches"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1

                ' Users of type S or A see every non-cancelled branch. All other users see only
                ' the branches joined to their user id through aduserbrans.
                If sUserType = "S" Or sUserType = "A" Then
                    sHelpQuery = "select brancode,brandesc from adbranches "
                    sHelpCond1 = "(iscancel is null or iscancel<=0) "
                Else
                    sHelpQuery = "select a.brancode,a.brandesc from adbranches a inner join aduserbrans b on b.brancode=a.brancode "
                    ' Single quotes in the user id are doubled so the SQL literal stays closed;
                    ' for example, ab'c becomes 'ab''c'.
                    sHelpCond1 = "b.userid='" & Replace(sUserId, "'", "''") & "' "
                End If
                sHelpCond2 = ""
                sHelpOrder = "brancode"
                sHelpColName = "brandesc"
                ' Because sHelpCond2 is empty, the assembled text carries extra spaces. For an S
                ' user it reads: select brancode,brandesc from adbranches where (iscancel is null
                ' or iscancel<=0)   order by brancode.
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "USERID"
                sHelpCapt = "Find : Users"
                sHelpExst = True
                sHelpColWidth = "20,60,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select userid,username,emailid from adusers "
                sHelpCond1 = "(iscancel is null or iscancel<=0) "
                sHelpCond2 = ""
                sHelpOrder = "username"
                sHelpColName = "username"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "PRTYCODE"
                sHelpCapt = "Find : Parties"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select acctcode,acctdesc from glaccts "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) "
                ' += appends to the condition built on the line above, so the account-type filter
                ' adds to the cancel and inactive checks rather than replacing them.
                sHelpCond1 += "and ctrldetl=2 and accttype in('ACCOUNTS RECEIVABLES','CUSTOMERS','PARTIES') "
                ' This lookup, like those on glaccts, opvisatype and glmast below, is limited to
                ' the current branch by placing sBranCode into the SQL text as it stands.
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond2 = ""
                sHelpOrder = "acctdesc"
                sHelpColName = "acctdesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "VTYPECODE"
                sHelpCapt = "Find : Visa Types"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select vtypecode,vtypedesc from opvisatype "
                sHelpCond1 = "(iscancel is null or iscancel<=0) "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond2 = ""
                sHelpOrder = "vtypedesc"
                sHelpColName = "vtypedesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder


            Case "TICKETNO"
                sHelpCapt = "Find : Tickets"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                ' distinct merges repeated glmast rows that share a ticket, passenger and sector
                ' into one entry.
                sHelpQuery = "select distinct ticketno,passname,sector from glmast "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (ticketno is not null) "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond2 = ""
                sHelpOrder = "ticketno"
                sHelpColName = "ticketno"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "PASSPORTNO"
                sHelpCapt = "Find : Passport"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select distinct passportno,passname,passfather,nationality from glmast "
                ' Rows without a passport number are excluded, so the list never offers a null
                ' key.
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (passportno is not null) "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond2 = ""
                sHelpOrder = "passportno"
                sHelpColName = "passportno"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "CUSTCODE"
                sHelpCapt = "Find : Customers"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select acctcode,acctdesc from glaccts "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) and ctrldetl=2 "
                sHelpCond1 += "and accttype in('CUSTOMERS','PARTIES','ACCOUNTS RECEIVABLES') "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond2 = ""
                sHelpOrder = "acctdesc"
                sHelpColName = "acctdesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "VENDCODE"
                sHelpCapt = "Find : Vendors"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select acctcode,acctdesc from glaccts "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) and ctrldetl=2 "
                ' This differs from the customer lookup only in the accttype list, which swaps
                ' receivable types for payable ones.
                sHelpCond1 += "and accttype in('VENDORS','PARTIES','ACCOUNTS PAYABLES') "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond2 = ""
                sHelpOrder = "acctdesc"
                sHelpColName = "acctdesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder


            Case "ACCTCODE"
                sHelpCapt = "Find : Accounts"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select acctcode,acctdesc from glaccts "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) and ctrldetl=2 "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond2 = ""
                sHelpOrder = "acctdesc"
                sHelpColName = "acctdesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "CASHCODE"
                sHelpCapt = "Find : Cash Accounts"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select acctcode,acctdesc from glaccts "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) and ctrldetl=2 "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                ' This matches any account type containing CASH or BANK. The CASHCODE, BANKCODE
                ' and PETTYCASH cases build identical conditions and differ only in caption.
                sHelpCond1 += "and (accttype like '%CASH%' or accttype like '%BANK%') "
                sHelpCond2 = ""
                sHelpOrder = "acctdesc"
                sHelpColName = "acctdesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "BANKCODE"
                sHelpCapt = "Find : Bank Accounts"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select acctcode,acctdesc from glaccts "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) and ctrldetl=2 "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond1 += "and (accttype like '%CASH%' or accttype like '%BANK%') "
                sHelpCond2 = ""
                sHelpOrder = "acctdesc"
                sHelpColName = "acctdesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

            Case "PETTYCASH"
                sHelpCapt = "Find : PETTYCASH Accounts"
                sHelpExst = True
                sHelpColWidth = "20,60,"
                sHelpCol = 0
                sHelpDescCol = 1
                sHelpQuery = "select acctcode,acctdesc from glaccts "
                sHelpCond1 = "(iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) and ctrldetl=2 "
                sHelpCond1 = sHelpCond1 & "and brancode=" & sBranCode & " "
                sHelpCond1 += "and (accttype like '%CASH%' or accttype like '%BANK%') "
                sHelpCond2 = ""
                sHelpOrder = "acctdesc"
                sHelpColName = "acctdesc"
                sHelpRSet = sHelpQuery & "where " & sHelpCond1 & " " & sHelpCond2 & " order by " & sHelpOrder

        End Select

        ' ShowDialog blocks until the form closes. The form is created fresh for each call and
        ' disposed right after.
        If sHelpExst = True Then
            helpForm = New FindWind
            helpForm.ShowDialog()
            helpForm.Dispose()
        End If
        ' If the call ends without sHelpSele set, the caller's own currValu is returned, so the
        ' field it came from keeps its value.
        If sHelpSele = True Then
            RetValu = sHelpText
        Else
            RetValu = currValu
        End If
        Return RetValu

    End Function

End Module
