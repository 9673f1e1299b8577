' Represents one share class of a client and compares it field by field with another instance,
' recording each mismatch as a DownloadDifference. setUpShareAllocations loads the allotment rows
' from the coshareAllotment table, keyed on Refno. The getter methods then split that list by
' method code into allocations and transfers, so setUpShareAllocations must run before them.
' Equals both answers the comparison and refills the differences list that DownloadDifferences
' exposes and AddDifferences appends to. Clone copies another instance's values into this one, or
' resets them when given Nothing.
Imports ClientManager_DAL
Imports System.Collections.Generic

Public Class ClsShareList
    ''' <summary>
    ''' Nested inside ClsShareList, so outside code names it ClsShareList.ShareClass, the type
    ''' Equals casts its argument to.
    ''' </summary>
    Public Class ShareClass

        Dim _Refno As Long
        Dim _sClass As String
        Dim _CLientNo As Long
        Dim _NominalValue As Double
        Dim _sCurrency As String
        Dim _OtherDesc As String
        Dim _ShareType As Int16
        Dim _AuthSharecapital As Double
        Dim _Voting As String
        Dim _sParticulars As String
        ''' <summary>
        ''' Stays Nothing until setUpShareAllocations or Clone assigns it; the constructor creates
        ''' only the differences list.
        ''' </summary>
        Dim _LstShareAllocations As List(Of ClsShareAllocated.ShareAllotted)
        ''' <summary>
        ''' Refilled by each Equals call and extended by AddDifferences; DownloadDifferences hands
        ''' out this same list, not a copy.
        ''' </summary>
        Dim _lstDifferences As List(Of DownloadDifference)
        Public MatchingRowIndex As Integer

        ReadOnly Property DownloadDifferences() As List(Of DownloadDifference)
            Get
                Return _lstDifferences
            End Get
        End Property

        ReadOnly Property ShareAllocations() As List(Of ClsShareAllocated.ShareAllotted)
            Get
                Return _LstShareAllocations
            End Get
        End Property

        Public Property Refno() As Long
            Get
                Return _Refno
            End Get
            Set(ByVal value As Long)
                _Refno = value
            End Set
        End Property
        Public Property sClass() As String
            Get
                Return _sClass
            End Get
            Set(ByVal value As String)
                _sClass = value
            End Set
        End Property
        Public Property OtherDesc() As String
            Get
                Return _OtherDesc
            End Get
            Set(ByVal value As String)
                _OtherDesc = value
            End Set
        End Property
        Public Property Voting() As String
            Get
                Return _Voting
            End Get
            Set(ByVal value As String)
                _Voting = value
            End Set
        End Property
        Public Property AuthSharecapital() As Double
            Get
                Return _AuthSharecapital
            End Get
            Set(ByVal value As Double)
                _AuthSharecapital = value
            End Set
        End Property
        Public Property ShareType() As Long
            Get
                Return _ShareType
            End Get
            Set(ByVal value As Long)
                ' The backing field is Int16 while this property takes Long, so assigning a value
                ' outside -32768 to 32767 raises an OverflowException at the narrowing.
                _ShareType = value
            End Set
        End Property
        Public Property sCurrency() As String
            Get
                Return _sCurrency
            End Get
            Set(ByVal value As String)
                _sCurrency = value
            End Set
        End Property

        Public Property sParticulars() As String
            Get
                Return _sParticulars
            End Get
            Set(ByVal value As String)
                _sParticulars = value
            End Set
        End Property

        Public Property ClientNo() As Long
            Get
                Return _CLientNo
            End Get
            Set(ByVal value As Long)
                _CLientNo = value
            End Set
        End Property
        Public Property NominalValue() As Double
            Get
                Return _NominalValue
            End Get
            Set(ByVal value As Double)
                _NominalValue = value
            End Set
        End Property


        ''' <summary>
        ''' Appends without clearing, so entries build up until the next Equals call empties the
        ''' list.
        ''' </summary>
        Public Sub AddDifferences(ByVal lst As List(Of DownloadDifference))
            _lstDifferences.AddRange(lst)
        End Sub

        Public Sub New()
            _lstDifferences = New List(Of DownloadDifference)
        End Sub
        Public Sub setUpShareAllocations()
            ' Selects the allotments whose typeofshare column equals this class's Refno, so Refno
            ' must be set before calling; the Long value is formatted straight into the query
            ' text.
            Dim LocalTable As DataTable = DAC_DAL.Dac.ExecDataTable(String.Format("SELECT * FROM coshareAllotment WHERE typeofshare = {0}", Me.Refno))
            ' A fresh list replaces any earlier one, so calling this again reloads rather than
            ' appends.
            _LstShareAllocations = New List(Of ClsShareAllocated.ShareAllotted)
            Dim LocalAllocation As ClsShareAllocated.ShareAllotted

            For Each row As DataRow In LocalTable.Rows
                LocalAllocation = New ClsShareAllocated.ShareAllotted
                ' Each column goes through a GlobalFunctions Nz helper with 0, False or
                ' Date.MinValue passed as the second argument.
                LocalAllocation.Refno = GlobalFunctions.NzLong(row("ref_no"), 0)
                LocalAllocation.NumberofShares = GlobalFunctions.NzLong(row("numberofshares"), 0)
                LocalAllocation.AmountPayable = GlobalFunctions.NzDouble(row("amountpayable"), 0)
                LocalAllocation.TotalPayable = GlobalFunctions.NzDouble(row("totalpayable"), 0)
                LocalAllocation.TotalPaid = GlobalFunctions.NzDouble(row("totalpaid"), 0)
                With LocalAllocation
                    .DateAllocated = GlobalFunctions.NzDate(row("dateallocated"), Date.MinValue)
                    ' Nothing converted to Date is Date.MinValue, so this flag is True exactly
                    ' when the date equals Date.MinValue; the same test sets the paid and
                    ' brought-forward flags below.
                    .isDateAllocatedNull = (CDate(.DateAllocated) = Nothing)
                    .DatePaid = GlobalFunctions.NzDate(row("datepaid"), Date.MinValue)
                    .isDatePaidNull = (CDate(.DatePaid) = Nothing)
                    .lMethod = GlobalFunctions.NzLong(row("method"), 0)
                    .lLinkRefno = GlobalFunctions.NzLong(row("linkedrefno"), 0)
                    .bFrom = GlobalFunctions.NzBoolean(row("bfrom"), False)
                    .lLinkMemberNo = GlobalFunctions.NzLong(row("llinkedmember"), 0)
                    .MemberNo = GlobalFunctions.NzLong(row("member_no"), 0)
                    .BroughtForwardAllocatedDate = GlobalFunctions.NzDate(row("bfwddateallocated"), Date.MinValue)
                    .isBroughtForwardAllocatedDateNull = (CDate(.BroughtForwardAllocatedDate) = Nothing)
                    .Officer_No = GlobalFunctions.NzLong(row("Officer_No"), 0)
                    .JointShareHolding = GlobalFunctions.NzBoolean(row("JointShareHolding"), False)
                End With
                _LstShareAllocations.Add(LocalAllocation)
            Next

        End Sub

        ''' <summary>
        ''' Keeps only allotments with lMethod 0. Those with lMethod 1 go to getShareTransfers, and
        ''' any other code appears only in GetAllShareAllotments. setUpShareAllocations must have
        ''' filled the list first, because the loop reads it directly.
        ''' </summary>
        Public Function getShareAllocation() As List(Of ClsShareAllocated.ShareAllotted)
            Dim ret As New List(Of ClsShareAllocated.ShareAllotted)

            For Each sAllocation As ClsShareAllocated.ShareAllotted In _LstShareAllocations
                If sAllocation.lMethod = 0 Then ret.Add(sAllocation)
            Next
            Return ret
        End Function
        Public Function getShareTransfers() As List(Of ClsShareAllocated.ShareAllotted)
            Dim ret As New List(Of ClsShareAllocated.ShareAllotted)

            For Each sAllocation As ClsShareAllocated.ShareAllotted In _LstShareAllocations
                If sAllocation.lMethod = 1 Then ret.Add(sAllocation)
            Next
            Return ret
        End Function
        ''' <summary>
        ''' Returns the internal list itself, so adding or removing items through the result changes
        ''' this instance.
        ''' </summary>
        Public Function GetAllShareAllotments() As List(Of ClsShareAllocated.ShareAllotted)
            Return _LstShareAllocations
        End Function

        ''' <summary>
        ''' Maps the currency code to one character: GBP and any unlisted code give Chr(163), EUR
        ''' gives Chr(128) and USD gives the dollar sign. Chr resolves those codes through the
        ''' current ANSI code page, and the conversion to Char keeps the string's first character.
        ''' </summary>
        Public Function ConvertToMonetarySign() As Char
            Dim sCurr As String
            Select Case sCurrency
                Case "GBP"
                    sCurr = Chr(163)
                Case "USD"
                    sCurr = "$"
                Case "EUR"
                    sCurr = Chr(128)
                Case Else
                    sCurr = Chr(163)
            End Select
            Return CType(sCurr, Char)
        End Function

        ''' <summary>
        ''' Each field that differs adds one DownloadDifference, and the result is True only when
        ''' none were added. If obj's ToString is not "ShareClass", the function falls through and
        ''' returns its default, False, with nothing recorded.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' Cleared before the type test, so even a non-ShareClass argument empties the previous
            ' comparison's differences.
            _lstDifferences.Clear()
            ' Relies on the ToString override below returning this fixed text for every
            ' ShareClass.
            If obj.ToString() = "ShareClass" Then
                Dim SC = CType(obj, ClsShareList.ShareClass)
                ' Class names are trimmed and upper-cased first, so " ordinary " and "ORDINARY"
                ' count as the same.
                If sClass.ToUpper.Trim <> SC.sClass.ToUpper.Trim Then
                    _lstDifferences.Add(New DownloadDifference("Share Class", Utility.ShareFields.Description, sClass, SC.sClass))
                End If

                ' Doubles are compared exactly, so 100 and 100.0000001 count as different; the
                ' same holds for NominalValue.
                If AuthSharecapital <> SC.AuthSharecapital Then
                    _lstDifferences.Add(New DownloadDifference("Share Capital", Utility.ShareFields.AuthorisedShareCapital, AuthSharecapital.ToString(), SC.AuthSharecapital.ToString))
                End If
                If NominalValue <> SC.NominalValue Then
                    _lstDifferences.Add(New DownloadDifference("Nominal Value", Utility.ShareFields.NominalValue, NominalValue.ToString, SC.NominalValue.ToString))
                End If
                ' Compared with plain = and without the trimming and upper-casing used for the
                ' class name.
                If sCurrency <> SC.sCurrency Then
                    _lstDifferences.Add(New DownloadDifference("Currency", Utility.ShareFields.Currency, sCurrency, SC.sCurrency))
                End If
                'VotingRights
                If Not MatchingVotingRights_WithoutCRs(If(Voting, ""), If(SC.Voting, "")) Then
                    If Voting = "" And SC.Voting Is Nothing Then
                    Else
                        _lstDifferences.Add(New DownloadDifference("Voting Rights", Utility.ShareFields.VotingRights, Voting, SC.Voting))
                    End If

                End If
                ' Callers read the reasons for a False result from DownloadDifferences.
                If _lstDifferences.Count > 0 Then Return False
                Return True
            End If
        End Function

        ''' <summary>
        ''' Removes CRLF pairs, lone CRs and spaces from both texts and compares them upper-cased.
        ''' For example, "Full voting" plus CRLF plus "rights" and "FULL VOTING RIGHTS" both become
        ''' "FULLVOTINGRIGHTS" and match. Other whitespace, such as tabs or a lone LF, is kept.
        ''' </summary>
        Private Function MatchingVotingRights_WithoutCRs(ByVal sVote1 As String, ByVal sVote2 As String) As Boolean
            sVote1 = sVote1.Replace(vbCrLf, "")
            sVote1 = sVote1.Replace(vbCr, "")
            Dim sVote1NO_SPACES As String = sVote1.Replace(" ", "")
            Dim sVote2NO_SPACES As String = sVote2.Replace(vbCrLf, "")
            sVote2NO_SPACES = sVote2NO_SPACES.Replace(vbCr, "")
            sVote2NO_SPACES = sVote2NO_SPACES.Replace(" ", "")

            If sVote1NO_SPACES.ToUpper = sVote2NO_SPACES.ToUpper Then
                Return True
            Else
                Return False
            End If
        End Function


        ''' <summary>
        ''' Equals depends on this fixed text to recognise another ShareClass, so changing it makes
        ''' every comparison return False.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "ShareClass"
        End Function

        ''' <summary>
        ''' Fills this instance rather than returning a new one. Lists are copied with ToList, so
        ''' this instance gets its own list objects holding the same elements. MatchingRowIndex is
        ''' not copied.
        ''' </summary>
        Public Sub Clone(ByVal ThisShareClass As ShareClass)
            If ThisShareClass IsNot Nothing Then
                With ThisShareClass
                    Me._Refno = .Refno
                    Me._sClass = .sClass
                    Me._CLientNo = .ClientNo
                    Me._NominalValue = .NominalValue
                    Me._sCurrency = .sCurrency
                    Me._OtherDesc = .OtherDesc
                    Me._ShareType = .ShareType
                    Me._AuthSharecapital = .AuthSharecapital
                    Me._Voting = .Voting
                    Me._sParticulars = .sParticulars

                    If .ShareAllocations IsNot Nothing Then
                        Me._LstShareAllocations = .ShareAllocations.ToList()
                    Else
                        Me._LstShareAllocations = Nothing
                    End If
                    If .DownloadDifferences IsNot Nothing Then
                        Me._lstDifferences = .DownloadDifferences.ToList()
                    Else
                        Me._lstDifferences = Nothing
                    End If

                End With
            Else
                ' With no source the instance is reset: Refno becomes -1, strings become empty,
                ' numbers become zero and both lists become Nothing. A list must be assigned again
                ' before the allotment getters or Equals use it.
                Me._Refno = -1
                Me._sClass = String.Empty
                Me._CLientNo = 0
                Me._NominalValue = 0
                Me._sCurrency = String.Empty
                Me._OtherDesc = String.Empty
                Me._ShareType = 0
                Me._AuthSharecapital = 0
                Me._Voting = String.Empty
                Me._sParticulars = String.Empty
                Me._LstShareAllocations = Nothing
                Me._lstDifferences = Nothing

            End If
        End Sub

    End Class

End Class
