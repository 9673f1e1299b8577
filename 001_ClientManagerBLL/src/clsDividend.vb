' Holds one dividend record, nested in ClsDividend as DividendPaid, with plain properties for its
' payment details and two loaders that fill in its share class and its per-member allocations
' through Dac.ExecReader. The share class can be built from values passed in, or read from
' CoShareCapital using ldivtype as the ref_no key. Member allocations are read from
' MemberAllocation rows whose dividendid equals Refno. So Refno must be set before
' setMemberAllocation runs, and setMemberAllocation must run before getDividendRatePerShare, which
' reads the list it builds.
Imports System.Text
Imports DAC_DAL

Public Class ClsDividend
    Public Class DividendPaid

        ''' <summary>
        ''' Key of this dividend; setMemberAllocation matches it against the dividendid column.
        ''' </summary>
        Private _Refno As Long
        ''' <summary>
        ''' Used by setShareCapitalFromDividend as the ref_no of the CoShareCapital row, so it
        ''' identifies a share class.
        ''' </summary>
        Private _lDivType As Long

        Private _PaymentDate As Date
        Private _Holdexdate As Date
        Private _TotalRate As Double
        Private _TaxRate As Double
        Private _DescriptionofDiv As String
        Private _Signedby As String
        Private _ExtraText As String
        Private _CLientNo As Long
        'declared here for share class
        Private _ShareCapital As clsShareData
        'declared here for dividend allocation
        Private _lstMemberAllocations As List(Of ClsMemberAllocation)


        Public Property Refno() As Long

            Get
                Return Me._Refno
            End Get
            Set(value As Long)
                Me._Refno = value
            End Set
        End Property
        Public Property ldivtype() As Long
            Get
                Return Me._lDivType
            End Get
            Set(value As Long)
                Me._lDivType = value
            End Set
        End Property
        Public Property TaxRate() As Double

            Get
                Return Me._TaxRate
            End Get
            Set(value As Double)
                Me._TaxRate = value
            End Set
        End Property


        Public Property PaymentDate() As Date

            Get
                Return Me._PaymentDate
            End Get
            Set(value As Date)
                Me._PaymentDate = value
            End Set
        End Property
        Public Property Holdexdate() As Date

            Get
                Return Me._Holdexdate
            End Get
            Set(value As Date)
                Me._Holdexdate = value
            End Set
        End Property
        Public Property DescriptionofDiv() As String

            Get
                Return Me._DescriptionofDiv
            End Get
            Set(value As String)
                Me._DescriptionofDiv = value
            End Set
        End Property

        Public Property Signedby() As String

            Get
                Return Me._Signedby
            End Get
            Set(value As String)
                Me._Signedby = value
            End Set
        End Property
        Public Property ExtraText() As String

            Get
                Return Me._ExtraText
            End Get
            Set(value As String)
                Me._ExtraText = value
            End Set
        End Property

        Public Property ClientNo() As Long

            Get
                Return Me._CLientNo
            End Get
            Set(value As Long)
                Me._CLientNo = value
            End Set
        End Property
        Public Property TotalRate() As Double

            Get
                Return Me._TotalRate
            End Get
            Set(value As Double)
                Me._TotalRate = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only and stays Nothing until setShareCapital or setShareCapitalFromDividend assigns
        ''' it.
        ''' </summary>
        Public ReadOnly Property ShareCapital() As clsShareData
            Get
                Return Me._ShareCapital
            End Get

        End Property

        ''' <summary>
        ''' Stays Nothing until setMemberAllocation has run.
        ''' </summary>
        Public ReadOnly Property MemberAllocations() As List(Of ClsMemberAllocation)
            Get
                Return Me._lstMemberAllocations

            End Get

        End Property
        Public Sub setShareCapital(ByVal lRefno As Long, ByVal sClass As String, ByVal dNominalValue As Decimal, ByVal lAuthorisedShares As Long, ByVal iShareType As Integer, ByVal sDesc As String, ByVal sCurrency As String, ByVal sVoting As String)

            ' Each call discards any earlier share class and builds a fresh one from the
            ' arguments.
            Me._ShareCapital = New clsShareData()
            Me._ShareCapital.setShareCapital(lRefno, sClass, dNominalValue, lAuthorisedShares, iShareType, sDesc, sCurrency, sVoting)


        End Sub

        'loads the share class of this dividend from the database

        Public Sub setShareCapitalFromDividend()
            Dim oQuery As New StringBuilder
            ' ldivtype is a Long, so the concatenated text is only digits, for example ref_no =
            ' 12.
            oQuery.Append("SELECT * FROM CoShareCapital WHERE ref_no = " & ldivtype)
            Dim sQuery As String = oQuery.ToString
            Try
                Using datareader As OleDb.OleDbDataReader = Dac.ExecReader(sQuery)
                ' Each row builds a new object, so if several rows match, the last one read is
                ' kept. If no row matches, ShareCapital keeps whatever it held before.
                While datareader.Read
                    Me._ShareCapital = New clsShareData()
                    Me._ShareCapital.AutherizedShares = datareader("authsharecapital")
                    Me._ShareCapital.Currency = datareader("currency")
                    ' Both Description and ShareClass take the class column.
                    Me._ShareCapital.Description = datareader("class")
                    Me._ShareCapital.NominalShareValue = datareader("nominalvalue")
                    Me._ShareCapital.Refno = datareader("ref_no")
                    Me._ShareCapital.ShareClass = datareader("class")
                    Me._ShareCapital.ShareType = datareader("share_type")
                    Me._ShareCapital.Voting = datareader("votingrights")

                End While
                End Using


            Catch ex As Exception
                ' A failure is shown in a message box and not passed on. The caller then finds
                ' ShareCapital holding its earlier value or a partly filled object.
                MsgBox(ex.Message)
            End Try

        End Sub

        Public Sub setMemberAllocation()
            Dim oQuery As New StringBuilder
            ' A fresh list on every call keeps repeated loads from piling up duplicates. No
            ' matching rows gives an empty list, not Nothing.
            Me._lstMemberAllocations = New List(Of ClsMemberAllocation)()
            Using data As IDataReader = Dac.ExecReader("SELECT * FROM MemberAllocation WHERE dividendid = " & Me.Refno.ToString())
            While data.Read
                Dim memberAllocation As New ClsMemberAllocation()
                ' A database null becomes zero in each numeric field, so later arithmetic on an
                ' allocation always has a number. For example, a row with a null taxcredit yields
                ' TaxCredit 0.
                If Not data("dividendpaid").Equals(DBNull.Value) Then
                    memberAllocation.DividendPaid = data("dividendpaid")
                Else
                    memberAllocation.DividendPaid = 0
                End If
                If Not data("taxcredit").Equals(DBNull.Value) Then
                    memberAllocation.TaxCredit = data("taxcredit")
                Else
                    memberAllocation.TaxCredit = 0
                End If

                If Not data("ratepershare").Equals(DBNull.Value) Then
                    memberAllocation.RatePerShare = data("ratepershare")
                Else
                    memberAllocation.RatePerShare = 0
                End If
                If Not data("numberofshares").Equals(DBNull.Value) Then
                    memberAllocation.NumberofShares = data("numberofshares")
                Else
                    memberAllocation.NumberofShares = 0L
                End If

                ' Unlike the numeric columns, a null officerid gets no fallback, and OfficerID is
                ' left unassigned.
                If Not data("officerid").Equals(DBNull.Value) Then
                    memberAllocation.OfficerID = data("officerid")
                End If
                Me._lstMemberAllocations.Add(memberAllocation)
            End While
            End Using
        End Sub
        'rate per share of the dividend, taken from the first member allocation
        Public Function getDividendRatePerShare() As Double
            Dim result As Double = 0.0
            ' An empty list returns 0.0. With allocations rated 0.05 and 0.07, only the first,
            ' 0.05, is returned.
            If Me._lstMemberAllocations.Count > 0 Then
                result = Me._lstMemberAllocations(0).RatePerShare
            End If
            Return result
        End Function


    End Class

End Class
