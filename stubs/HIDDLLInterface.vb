' Stand-in for the USB HID DLL interface (a Windows DLL, not available here). It represents a
' machine with no board attached: no plug event ever comes, writes go nowhere and reads return
' nothing, so the program's own board panel logic still runs.
Module HIDDLLInterface
    Private Const SemDispositivo As Integer = 0

    ''' <summary>Registers the form that would receive OnPlugged, OnUnplugged, OnChanged and OnRead.</summary>
    Public Function ConnectToHID(ByVal pHostWin As Object) As Boolean
        Return True
    End Function

    Public Function DisconnectFromHID() As Boolean
        Return True
    End Function

    ''' <summary>With no board attached the report is not delivered.</summary>
    Public Function hidWriteEx(ByVal pVendorID As Integer, ByVal pProductID As Integer, ByRef pData As Byte) As Boolean
        Return False
    End Function

    Public Function hidRead(ByVal pHandle As Integer, ByRef pData As Byte) As Boolean
        Return False
    End Function

    Public Function hidGetVendorID(ByVal pHandle As Integer) As Integer
        Return SemDispositivo
    End Function

    Public Function hidGetProductID(ByVal pHandle As Integer) As Integer
        Return SemDispositivo
    End Function

    Public Function hidGetHandle(ByVal pVendorID As Integer, ByVal pProductID As Integer) As Integer
        Return SemDispositivo
    End Function

    Public Sub hidSetReadNotify(ByVal pHandle As Integer, ByVal pValue As Boolean)
    End Sub
End Module
