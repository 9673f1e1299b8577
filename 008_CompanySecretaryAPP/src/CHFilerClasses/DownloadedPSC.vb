' Pairs a downloaded person-with-significant-control record with the PSCDetail1 built from local
' data, and compares the two. Equals chooses its comparison from the ToString text of the object
' passed in. For note objects, Equals rebuilds the DownloadDifferences list field by field. That
' list is only meaningful after Equals has run. The match flags and indexes are not read or
' written anywhere in this class.
Imports CompanySecretary_APP.General
Imports ClientManager_BLL
Imports ClientManager_BLL.PSCs
Imports ClientManager_BLL.Utility

Namespace CHFilerClasses

    Public Class DownloadedPSC
        Inherits DownloadedPSCBasic

        ''' <summary>
        ''' Equals calls share this list. The note branches clear it first, and for most branches
        ''' the final result depends on whether the list is empty.
        ''' </summary>
        Private m_lstDifferences As New List(Of DownloadDifference)


        ''' <summary>
        '''  The matching PSCDetail that we created from our database
        '''  Used with ThePSC which is what was downloaded
        ''' </summary>
        Public Property PSCDetails As PSCDetail1

        ''' <summary>
        ''' Nothing in this class reads or sets this flag or the index properties below.
        ''' </summary>
        Public Property MatchedPSC As Boolean = False
        Public Property MatchingGridRowIndex As Integer = 0

        Public Property MatchedChangeLog As Boolean
        Public Property MatchedOfficerIndex As Integer
        ''' <summary>
        ''' The getter hands out the field itself, not a copy. Changes a caller makes to it are
        ''' therefore seen by the count check at the end of Equals.
        ''' </summary>
        Public ReadOnly Property DownloadDifferences As List(Of DownloadDifference)
            Get
                Return m_lstDifferences
            End Get
        End Property

        ''' <summary>
        ''' m_LinkedStatements is declared in DownloadedPSCBasic. The result is True when it holds
        ''' one or more entries.
        ''' </summary>
        Public Function HasLinks() As Boolean
            Dim functionReturnValue As Boolean = False


            If Me.m_LinkedStatements.Count > 0 Then
                functionReturnValue = True

            End If

            Return functionReturnValue

        End Function
        ''' <summary>
        ''' Equals never reads this value; it compares PSCDetails against the obj argument instead.
        ''' </summary>
        Private m_ThePSC As Object

        Public Property ThePSC() As Object
            Get
                Return m_ThePSC
            End Get
            Set(ByVal value As Object)
                m_ThePSC = value
            End Set
        End Property

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Members such as Type and PSCDetails are accessed late-bound on Object, which needs
        ''' Option Strict Off. An obj of the wrong shape fails at run time, and a Nothing obj throws
        ''' at obj.ToString.
        ''' </summary>
        Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim functionReturnValue As Boolean = False

            Select Case obj.ToString
                ' This text is what DownloadedPSC.ToString returns, so this branch compares two
                ' DownloadedPSC instances. It returns directly and leaves the difference list
                ' untouched.
                Case "DownloadPSC"

                    If Me.Type = obj.Type Then
                        ' Two level statements are equal when their Type and Status match; nothing
                        ' else is compared.
                        If Me.Type = "PSCLevelStatement" Then If Me.Status = obj.Status Then functionReturnValue = True

                        If Me.Type = "PSCLinkedStatement" Then
                            Dim ourPSCLinkedStatement As PSCLinkedStatement
                            ' DirectCast throws InvalidCastException unless choice really holds a
                            ' PSCLinkedStatement. Type and choice must therefore agree on both
                            ' objects.
                            ourPSCLinkedStatement = DirectCast(PSCDetails.choice, PSCLinkedStatement)
                            Dim TheirPSCLinkedStatement As PSCLinkedStatement
                            TheirPSCLinkedStatement = DirectCast(obj.PSCDetails.choice, PSCLinkedStatement)

                            If ourPSCLinkedStatement.choice.Equals(TheirPSCLinkedStatement.choice) Then
                                functionReturnValue = True
                            End If

                        End If

                        If Me.Type = "PSCNotification" Then
                            Dim ourPSCNotificationDetail As PSCNotificationDetail
                            ourPSCNotificationDetail = DirectCast(PSCDetails.choice, PSCNotificationDetail)

                            ' The kind of choice1 is identified by its ToString text, not by a
                            ' type test.
                            If ourPSCNotificationDetail.choice1.ToString = "PSCCorporateEntity" Then
                                'Check to See if one is the same...

                                Dim ourPSCCorporateEntityType As PSCCorporateEntityType
                                ourPSCCorporateEntityType = ourPSCNotificationDetail.choice1

                                Dim TheirPSCCorporateEntityType As PSCCorporateEntityType = DirectCast(obj.PSCDetails.choice, PSCNotificationDetail).choice1

                                If ourPSCCorporateEntityType.Equals(TheirPSCCorporateEntityType) Then
                                    functionReturnValue = True
                                End If

                            End If

                            If ourPSCNotificationDetail.choice1.ToString = "PSCIndividualReturn" Then
                                Dim ourPSCIndividualReturnType As PSCIndividualReturnType
                                ourPSCIndividualReturnType = DirectCast(ourPSCNotificationDetail.choice1, PSCIndividualReturnType)

                                Dim TheirPSCIndividualReturnType As PSCIndividualReturnType
                                TheirPSCIndividualReturnType = DirectCast(DirectCast(obj.PSCDetails.choice, PSCNotificationDetail).choice1, PSCIndividualReturnType)

                                If ourPSCIndividualReturnType.Equals(TheirPSCIndividualReturnType) Then
                                    functionReturnValue = True
                                Else
                                    ' This is the only branch that sets False explicitly; the
                                    ' other branches keep the initial False when there is no
                                    ' match.
                                    functionReturnValue = False
                                End If
                            End If

                        End If

                    End If

                    Return functionReturnValue

                ' Here obj is a downloaded corporate note. The two dates are compared field by
                ' field, then the entity as a whole.
                Case "PSCCorporateNote"
                    'Check to See if one is the same...
                    m_lstDifferences.Clear()
                    If Me.PSCDetails.choice IsNot Nothing Then
                        If Me.PSCDetails.choice.ToString = "PSCNotification" Then
                            Dim ourPSCNotificationDetail As PSCNotificationDetail
                            ourPSCNotificationDetail = DirectCast(Me.PSCDetails.choice, PSCNotificationDetail)

                            Dim TheirPSCCorporateNote As PSCCorporateNote
                            TheirPSCCorporateNote = DirectCast(obj, PSCCorporateNote)

                            'If they are both Corporate then we will keep going
                            If Me.IsCorporate Then
                                ' Each DownloadDifference records the downloaded value before the
                                ' local one. For example, if the notification dates differ by one
                                ' day, one difference is added and the branch returns False even
                                ' if the entity matches.
                                If ourPSCNotificationDetail.NotificationDate <> TheirPSCCorporateNote.NotificationDate Then
                                    m_lstDifferences.Add(New DownloadDifference("NotificationDate", PSCFields.None, TheirPSCCorporateNote.NotificationDate.ToShortDateString, ourPSCNotificationDetail.NotificationDate.ToShortDateString))
                                End If

                                If ourPSCNotificationDetail.CessationDate <> TheirPSCCorporateNote.CessationDate Then
                                    m_lstDifferences.Add _
                                    (New DownloadDifference("Cessation Date", _
                                                            PSCFields.CessationDate, TheirPSCCorporateNote.CessationDate.ToShortDateString, _
                                                            ourPSCNotificationDetail.CessationDate.ToShortDateString))
                                End If

                                Dim ourPSCCorporateEntityType As PSCCorporateEntityType
                                ' This assignment is made without a cast, so it relies on implicit
                                ' conversion under Option Strict Off.
                                ourPSCCorporateEntityType = ourPSCNotificationDetail.choice1

                                ' The flag set here is combined with the list-count check at the end
                                ' of this branch.
                                If ourPSCCorporateEntityType.Equals(TheirPSCCorporateNote) Then
                                    functionReturnValue = True
                                Else
                                    ' When the entities differ, whatever the entity type's
                                    ' DownloadDifferences list holds is appended to this object's
                                    ' list.
                                    m_lstDifferences.AddRange(ourPSCCorporateEntityType.DownloadDifferences)
                                End If


                            End If


                        End If
                    End If

                    ' Both conditions must hold. Equal entities with a differing cessation date
                    ' still give False.
                    Return functionReturnValue AndAlso m_lstDifferences.Count = 0

                ' Unlike the corporate branch, this branch does not return here. Its result comes
                ' from the list-count check at the end.
                Case "PSCIndividualNote"
                    'Check to See if one is the same...
                    m_lstDifferences.Clear()
                    If Me.PSCDetails.choice IsNot Nothing Then
                        If Me.PSCDetails.choice.ToString = "PSCNotification" Then
                            Dim ourPSCNotificationDetail As PSCNotificationDetail
                            ourPSCNotificationDetail = DirectCast(Me.PSCDetails.choice, PSCNotificationDetail)

                            Dim TheirPSCIndividualNote As PSCIndividualNote
                            TheirPSCIndividualNote = DirectCast(obj, PSCIndividualNote)

                            Dim ourPSCIndividualReturnType As PSCIndividualReturnType
                            ourPSCIndividualReturnType = ourPSCNotificationDetail.choice1
                            Dim ourNatureOfControlDetail As NatureOfControlDetail
                            ' choice2 holds the nature-of-control detail, which is compared
                            ' further down.
                            ourNatureOfControlDetail = ourPSCNotificationDetail.choice2

                            'Both are Indivdiual so keep going...
                            If ourPSCNotificationDetail.NotificationDate <> TheirPSCIndividualNote.NotificationDate Then
                                m_lstDifferences.Add(New DownloadDifference("Became a PSC", PSCFields.None, TheirPSCIndividualNote.NotificationDate.ToShortDateString, ourPSCNotificationDetail.NotificationDate.ToShortDateString))
                            End If


                            If ourPSCNotificationDetail.CessationDate <> TheirPSCIndividualNote.CessationDate Then
                                m_lstDifferences.Add(New DownloadDifference("Ceased to be a PSC", PSCFields.None, _
                                                                            TheirPSCIndividualNote.CessationDate.ToShortDateString, _
                                                                            ourPSCNotificationDetail.CessationDate.ToShortDateString))
                            End If

                            Dim TheirPerson As Person
                            TheirPerson = TheirPSCIndividualNote.Person

                            ' When the downloaded note has no Person, only the two date
                            ' comparisons can add differences.
                            If TheirPerson IsNot Nothing Then
                                If Me.ForenamesToString <> TheirPerson.Forename Then
                                    ' This True is overwritten by the final check. That check then
                                    ' gives False, because a difference is added on the next line.
                                    functionReturnValue = True

                                    ' This uses the three-argument DownloadDifference constructor,
                                    ' which takes no PSCFields value.
                                    m_lstDifferences.Add(New DownloadDifference("Forename", TheirPerson.Forename, Me.ForenamesToString))

                                End If

                                'The return type. 
                                If ourPSCIndividualReturnType.Equals(TheirPSCIndividualNote) Then
                                Else
                                    ' The Then part is empty; only a mismatch does anything, by
                                    ' appending the return type's own differences.
                                    m_lstDifferences.AddRange(ourPSCIndividualReturnType.DownloadDifferences)
                                End If

                                'The control. 
                                If ourNatureOfControlDetail.Equals(TheirPSCIndividualNote.NatureOfControls) Then
                                Else
                                    m_lstDifferences.AddRange(ourNatureOfControlDetail.DownloadDifferences)
                                End If

                            End If
                        End If
                    End If

                ' This case, and any obj whose ToString matches no case, falls through to the
                ' list-count check below without clearing the list.
                Case "PSCStatementDetail"

            End Select

            ' For the branches that reach this point, the result depends only on whether the
            ' difference list is empty, and replaces any value set above. The "PSCStatementDetail"
            ' branch does not clear the list, so its result reflects whatever an earlier note
            ' comparison left in it.
            If Me.DownloadDifferences.Count = 0 Then
                functionReturnValue = True
            Else
                functionReturnValue = False
            End If

            Return functionReturnValue
        End Function

        Public Overrides Function ToString() As String
            ' This fixed text is what the first case of Equals tests for to recognise another
            ' DownloadedPSC.
            Return "DownloadPSC"
        End Function

    End Class

End Namespace
