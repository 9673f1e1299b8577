''' <summary>
''' Loads per-service warning-day counts once, during shared initialization, and exposes each
''' through a read-only property with a fallback. The initializer of m_set calls SetUp on first use
''' of the class. SetUp asks clsServiceManager for the service item list, keeps only Lanviria items
''' and stores each known service's WarnDays in its field. The properties then return the stored
''' count, or a default when nothing positive was loaded.
''' </summary>
Public Class clsServiceItemHeaders
    Private Shared m_P11DWD As Long
    Private Shared m_PAYWD As Long
    Private Shared m_SA100WD As Long = 0
    Private Shared m_SA800WD As Long = 0
    Private Shared m_SA900WD As Long = 0
    Private Shared m_CT600WD As Long = 0
    Private Shared m_APWD As Long = 0
    Private Shared m_APLUSWD As Long = 0
    Private Shared m_COWD As Long = 0

    ''' <summary>
    ''' This is declared after the fields with "= 0" initializers because shared initializers run in
    ''' textual order; declared earlier, those initializers would reset the loaded values to zero.
    ''' If SetUp throws, every later use of the class fails with a TypeInitializationException.
    ''' </summary>
    Private Shared m_set As Boolean = SetUp()

    Private Shared Function SetUp() As Boolean
        If Not m_set Then
            Dim lstServiceItems As List(Of clsServiceItem) = clsServiceManager.GetServiceItemList(ServiceItemFor.Both)
            If lstServiceItems IsNot Nothing Then
                ' Only Lanviria items count.
                lstServiceItems.RemoveAll(Function(x As clsServiceItem) Not x.Lanviria)

                For Each lngItem As clsServiceItem In lstServiceItems
                    ' Names match case-insensitively, and unlisted names are ignored. A repeated
                    ' name keeps the WarnDays of the last matching item.
                    Select Case lngItem.ServiceName.ToLower
                        Case "sa100"
                            m_SA100WD = lngItem.WarnDays
                        Case "sa800"
                            m_SA800WD = lngItem.WarnDays
                        Case "sa900"
                            m_SA900WD = lngItem.WarnDays
                        Case "ct600"
                            m_CT600WD = lngItem.WarnDays
                        Case "ap"
                            m_APWD = lngItem.WarnDays
                        Case "accounts plus"
                            m_APLUSWD = lngItem.WarnDays
                        Case "company secretarial"
                            m_COWD = lngItem.WarnDays
                        Case "payroll"
                            m_PAYWD = lngItem.WarnDays
                        Case "p11d"
                            m_P11DWD = lngItem.WarnDays
                    End Select
                Next
            End If
        End If
        Return True
    End Function

    Public Shared ReadOnly Property WarndaysSA100() As Long
        Get
            ' Zero or negative means nothing was loaded, so 28 days is used: WarnDays 0 gives 28,
            ' and WarnDays 10 gives 10. IIf returns Object, which is converted back to Long on
            ' return.
            Return IIf(m_SA100WD <= 0, 28, m_SA100WD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysSA800() As Long
        Get
            Return IIf(m_SA800WD <= 0, 28, m_SA800WD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysSA900() As Long
        Get
            Return IIf(m_SA900WD <= 0, 28, m_SA900WD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysCT600() As Long
        Get
            Return IIf(m_CT600WD <= 0, 28, m_CT600WD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysAP() As Long
        Get
            Return IIf(m_APWD <= 0, 28, m_APWD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysAPlus() As Long
        Get
            Return IIf(m_APLUSWD <= 0, 28, m_APLUSWD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysCoSec() As Long
        Get
            ' Company secretarial falls back to 14 days rather than 28.
            Return IIf(m_COWD <= 0, 14, m_COWD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysP11D() As Long
        Get
            Return IIf(m_P11DWD <= 0, 28, m_P11DWD)
        End Get
    End Property

    Public Shared ReadOnly Property WarndaysPay() As Long
        Get
            Return IIf(m_PAYWD <= 0, 28, m_PAYWD)
        End Get
    End Property

End Class
