Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Xml
Imports System.ServiceModel.Channels
Imports System.ServiceModel

''' <summary>
''' Shows messages for service faults and exceptions, and keeps the code of the last one handled.
''' </summary>
Public Class clsFaultAndExceptionManager

    ''' <summary>
    ''' Shared by every caller. It holds the code of the most recent handled error, not one per call
    ''' or thread.
    ''' </summary>
    Private Shared _ReturnCode As Integer = 0

    ''' <summary>
    ''' Where a handled error came from, passed to the handlers as its return code.
    ''' </summary>
    Public Enum eFAElocation
        Classes_clsLogManager_WriteEntry = 2001
        Classes_clsLogManager_WriteEntry2 = 2002
        Classes_clsLogManager_ReadEntry = 2003
        Classes_clsLogManager_ReadAllEntries = 2004
        Classes_clsLogManager_ReadAllEntries2 = 2005
        Classes_clsLogManager_ReadAllEntries3 = 2006
        Classes_clsLogManager_UpdateRegister = 2007
        Classes_clsLogManager_GetDates = 2008
    End Enum

    Public Shared ReadOnly Property ReturnValue As Integer
        Get
            Return _ReturnCode
        End Get
    End Property

    ''' <summary>
    ''' Always returns True. pSilent is not read here: the message box appears in silent mode as
    ''' well, except for the name-resolution case.
    ''' </summary>
    Public Shared Function ExceptionHandler(ByRef Ex As System.Exception, _
                                            ByVal pReturnCode As Integer, _
                                            Optional ByVal pSilent As Boolean = False) As Boolean

        Dim lMsg As String = String.Empty
        ExceptionHandler = True

        'Set when the error code is absorbed and no message is shown.
        Dim ErrorCodeAbsorbed As Boolean = False

        ' Stored before any message, so ReturnValue reflects this call even when the message is
        ' absorbed.
        _ReturnCode = pReturnCode

        'Explaining to the user as much as possible will reduce stress on support
        'make a list of known remote errors and then present nicer messages to the
        'user here.
        '
        '##################################
        'The remote name could not be resolved.
        If Ex.InnerException IsNot Nothing AndAlso Ex.InnerException.ToString.ToLower.Contains("the remote name could not be resolved") Then

            ' Only the inner exception's text is checked, lower-cased. This message is built but
            ' never shown, because the case is absorbed.
            lMsg = "BRAROZO OpenSpace could not be contacted." & vbCrLf & vbCrLf & _
                "Please check your internet or network connection."

            'We will just exit this function with no error message.
            ErrorCodeAbsorbed = True


        Else
            'Take the exception message to the msgbox.
            lMsg = Ex.Message

        End If

        If Not ErrorCodeAbsorbed Then
            'Display the message.
            MsgBox(lMsg, vbCritical, "BRAROZO OpenSpace Exception - " & _ReturnCode)
            System.Windows.Forms.Application.DoEvents()
        End If

    End Function

    'Overloaded to display faults from the service.
    Public Shared Function FaultHandler(ByRef Fx As System.ServiceModel.FaultException, _
                                        ByVal pReturnCode As Integer, _
                                        Optional ByVal pSilent As Boolean = False) As Boolean

        'Explaining to the user as much as possible will reduce stress on support
        'make a list of known faults and their cause...

        ' FAULT HANDLER V2
        '-------------------------------------------------------------------------
        'When an exception is thrown in a service, the client needs to be able to retrieve the error information and correctly
        'handle the error.To facilitate this, the service needs to return a SOAP Fault to the client.
        '-------------------------------------------------------------------------
        'There are 2 ways to return SOAP Faults from a service:


        ' As an untyped SOAP Fault - This is the default and occurs when a FaultContract is not defined on the service operation. 
        '   For untyped SOAP Faults, the detail of the SOAP Fault does not contain information about the actual exception. 
        '   Instead, it contains only the message defined as FaultException constructor parameters.

        ' As a typed SOAP Fault - The FaultContract is defined on the service operation and ReturnUnknownExceptionsAsFaults is set
        '   to False. For typed SOAP Faults, the detail of the SOAP Fault contains the serialized fault type defined 
        '   on the FaultContract. 

        '=================================================================================
        Dim lMessage As String
        ' The two credential faults suppress the box only when pSilent is True; absorbed faults always do.
        Dim lErrorCodeCancelledInSilentMode As Boolean = False

        FaultHandler = True

        'Changed the fault type for reporting faults to string so that we don't just have to be restricted to the existing types.
        'Re-introduced the FaultException type.
        'This has changed as we are now using WCF channels to call the web service. Now, we have to check
        'whether we are dealing with a typed fault or an untyped fault. 
        Dim fault As System.ServiceModel.Channels.MessageFault = Fx.CreateMessageFault()
        ' A typed fault carries a detail element. An untyped one falls back to Fx.Message.
        If fault.HasDetail = True Then
            'Get the fault message type 
            Dim faultReader As System.Xml.XmlDictionaryReader = fault.GetReaderAtDetailContents()
            ' The detail is expected to hold a problemField element. Its text is the message for
            ' any typed fault not replaced below.
            faultReader.ReadToDescendant("problemField")

            'Read the detail and output
            lMessage = faultReader.ReadElementContentAsString()

            ' Faults are matched by a substring of the runtime type name, for example
            ' FaultException(Of DFPermissionFault). A type with no branch, or whose branch sets
            ' nothing, keeps the problemField text.
            If Not Fx.GetType.ToString.Contains("DFNotificationFault") Then

                If Fx.GetType.ToString.Contains("DFClientNotExist") Then

                    lMessage = "The requested client does not exist!"

                ElseIf Fx.GetType.ToString.Contains("ServiceDownFault") Then
                    lMessage = "The BRAROZO OpenSpace service is not responding please try later."


                ElseIf Fx.GetType.ToString.Contains("DFNoPermissionToDelete") Then
                    lMessage = "You do not have permission to delete files!"

                ElseIf Fx.GetType.ToString.Contains("DFFileNotLinkedToAccount") Then

                    lMessage = "The requested file is not linked to this account!"

                ElseIf Fx.GetType.ToString.Contains("DFFileTypeNotSupported") Then
                    lMessage = "BRAROZO OpenSpace does not support this file type."

                ElseIf Fx.GetType.ToString.Contains("DFFileDoesNotExistFault") Then
                    lMessage = "The requested file does not exist on BRAROZO OpenSpace."


                ElseIf Fx.GetType.ToString.Contains("AttachUserFault") Then
                    'We allow this exception but ignore it. All the exception means is that the requested user already exists in the client profile.
                    lErrorCodeCancelledInSilentMode = True

                ElseIf Fx.GetType.ToString.Contains("CreateCompanyFault") Then
                    lMessage = "Unable to create company."

                ElseIf Fx.GetType.ToString.Contains("DFFileSizeNotValid") Then
                    'Absorbing this message as we wish to allow zero byte files.
                    'We allow this fault so we can just ignore it.
                    lErrorCodeCancelledInSilentMode = True

                ElseIf Fx.GetType.ToString.Contains("DFNoUsersSetForClient") Then
                    lMessage = "There is no User set for this client." & vbCrLf & vbCrLf & _
                     " Please add a user to the client in OpenSpace"

                ElseIf Fx.GetType.ToString.Contains("DFPermissionFault") Then

                    lMessage = "Your Username and/or Password are incorrect." & vbCrLf & vbCrLf & _
                               "Please check your BRAROZO OpenSpace Username and Password in Practice Manager."
                    ' The message is still set. In silent mode it is just not displayed.
                    lErrorCodeCancelledInSilentMode = pSilent

                ElseIf Fx.GetType.ToString.Contains("DFUserInvalid") Then
                    lMessage = "Your Username and/or Password are incorrect." & vbCrLf & vbCrLf & _
                               "Please check your BRAROZO OpenSpace Username and Password in Practice Manager."
                    lErrorCodeCancelledInSilentMode = pSilent

                ElseIf Fx.GetType.ToString.Contains("DFStorageFault") Then

                    lMessage = "Please check your storage allowance."


                ElseIf Fx.GetType.ToString.Contains("DFAccountDisabledFault") Then

                    lMessage = "Your account is disabled please contact BRAROZO OpenSpace."

                ElseIf Fx.GetType.ToString.Contains("OpenSpaceExceptionFault") Then

                ElseIf Fx.GetType.ToString.Contains("DFDocumentNotRelatedFault") Then
                    'This is a valid reponse - it just means that the document we are trying to view has had the relationship between document
                    'and client broken on the OpenSpace Server, so we don't view it.

                End If


            End If


        Else
            lMessage = Fx.Message
        End If


        If lErrorCodeCancelledInSilentMode = False Then
            MsgBox(lMessage, MsgBoxStyle.Critical, "BRAROZO OpenSpace Fault - " & pReturnCode)
            System.Windows.Forms.Application.DoEvents()
        End If

        fault = Nothing

        ' Stored only after the box is closed, unlike ExceptionHandler, which stores the code
        ' first.
        _ReturnCode = pReturnCode

        ' Always True, whatever the fault was.
        Return FaultHandler

    End Function


End Class
