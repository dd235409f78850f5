Module mdlFunciones
  Public Function fnSENTINELA_FormatSerialNo(ByVal PnPID As String) As String
    Dim arr As Object = Split(PnPID, "\")
    ' Input without backslashes comes back whole; a trailing backslash yields "".
    Dim SerialNo As Object = arr(UBound(arr))
    If SerialNo <> "" Then
      Return CStr(SerialNo)
    Else
      Return CStr(SerialNo)
    End If
  End Function

End Module
