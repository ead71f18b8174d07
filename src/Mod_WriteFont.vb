' Packs ASCII text into consecutive 16-bit config registers, two characters per register, and
' unpacks it again. string2Config writes IndataValue, and stringFromConfig reads either
' IndataValue or ModValue starting at the same Start index.
Imports System.Text

Module Mod_WriteFont

    Public Function stringFromConfig(ByRef Config As BigConfig, ByVal Start As Short, Optional ByVal Length As Short = 10, Optional ByVal fromModValue As Boolean = False) As String
        Dim charList As New List(Of Byte)

        For i = 0 To Length - 1
            Dim registerBytes() As Byte
            Dim registerValue As UInt16

            If fromModValue Then
                registerValue = Config.ConfigList(Start + i).ModValue
            Else
                registerValue = Config.ConfigList(Start + i).IndataValue
            End If

            registerBytes = BitConverter.GetBytes(registerValue)

            ' A zero first byte ends the text. A register whose first byte is set and second is
            ' zero adds one character and then stops reading.
            If registerBytes(0) = 0 Then
                Exit For
            ElseIf registerBytes(1) = 0 Then
                charList.Add(registerBytes(0))
                Exit For
            Else
                charList.AddRange(registerBytes)
            End If

        Next

        Return Encoding.ASCII.GetString(charList.ToArray()).Trim
    End Function


    Public Sub string2Config(ByVal str As String, ByRef Config As BigConfig, ByVal Start As Short, Optional ByVal Length As Short = 10)
        If str Is Nothing Then
            Exit Sub
        End If

        str = str.Trim()

        Dim charList As New List(Of Byte)
        Dim j As UInt16


        For j = 1 To str.Length
            Dim charBytes() As Byte
            charBytes = Encoding.ASCII.GetBytes(Mid(str, j, 1))
            ' Stops before the text exceeds Length*2 bytes, so the default 10 registers hold at
            ' most 20 characters.
            If charBytes.Length + charList.Count > Length * 2 Then
                Exit For
            End If
            charList.AddRange(charBytes)
        Next

        ' Zero padding clears the leftover registers, so the reader stops at the end of the text.
        For j = charList.Count + 1 To (Length * 2)
            charList.Add(0)
        Next

        For i = 0 To Length - 1
            ' For example, "AB" becomes the bytes 41 42, which is register 0x4241 on a
            ' little-endian host.
            Config.ConfigList(Start + i).IndataValue = BitConverter.ToUInt16(charList.ToArray, i * 2)
        Next
    End Sub

End Module
