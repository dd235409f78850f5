''' <summary>
''' Returns the text after the last backslash of the given string.
''' </summary>
Module mdlFunciones
  Public Function fnSENTINELA_FormatSerialNo(ByVal PnPID As String) As String
    Dim arr() As String = Split(PnPID, "\")
    ' With no backslash, the whole input is returned; "A\B\C" gives "C".
    Return arr(UBound(arr))
  End Function

End Module
