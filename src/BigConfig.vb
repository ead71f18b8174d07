''' <summary>
''' One configuration block: its registers, base address and names. Each register starts with
''' IndataValue and ModValue both at the default handed in.
''' </summary>
Public Class BigConfig

    Public Class ConfigItem
        Public IndataValue As UShort
        Public ModValue As UShort
    End Class

    Public ConfigList As New List(Of ConfigItem)
    Public Address As UShort
    Public Name As String
    Public EnumName As String

    Public Sub New(ByVal values() As UShort, ByVal address As UShort, ByVal count As Integer, ByVal name As String, ByVal enumName As String)
        For i = 0 To count - 1
            ConfigList.Add(New ConfigItem With {.IndataValue = values(i), .ModValue = values(i)})
        Next
        Me.Address = address
        Me.Name = name
        Me.EnumName = enumName
    End Sub

End Class
