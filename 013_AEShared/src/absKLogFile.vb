Imports System.Collections.Generic

''' <summary>
''' The trace of the documents made for employees, kept by the linked product.
''' </summary>
Public MustInherit Class absKLogFile

    Public MustOverride Function ReadLogFile(pComms As absApplicationSettings) As List(Of KLogFileEntry)

    ''' <summary>
    ''' True when the entry was written.
    ''' </summary>
    Public MustOverride Function WriteLogFile(pComms As absApplicationSettings, pLogfileEntry As KLogFileEntry) As Boolean

    ''' <summary>
    ''' Returns how many entries were not written.
    ''' </summary>
    Public MustOverride Function WriteLogFile(pComms As absApplicationSettings, pLogfileList As List(Of KLogFileEntry)) As Int64

End Class
