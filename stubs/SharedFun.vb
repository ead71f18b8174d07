''' <summary>
''' Stand-in for the NorleNix shared library, which no registry serves. It holds only the member
''' that the project calls.
''' </summary>
Public Class SharedFun

    ''' <summary>
    ''' The 16-bit two's-complement pattern of value, so -1 gives 65535 and -10 gives 65526.
    ''' </summary>
    Public Shared Function Cuint16(ByVal value As Short) As UShort
        Return CUShort(CInt(value) And &HFFFF)
    End Function

End Class
