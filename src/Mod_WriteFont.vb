Imports System.Text

Module Mod_WriteFont

    Public Function stringFromConfig(ByRef Config As BigConfig, ByVal Start As Short, Optional ByVal Length As Short = 10, Optional ByVal fromModValue As Boolean = False) As String
        Dim result As String = ""
        Dim charList As New List(Of Byte)

        For i = 0 To Length - 1
            Dim tempByte() As Byte
            Dim tempuShort As UInt16

            If fromModValue Then
                tempuShort = Config.ConfigList(Start + i).ModValue
            Else
                tempuShort = Config.ConfigList(Start + i).IndataValue
            End If

            ' Low byte first on little-endian Windows, so "AB" is stored as &H4241.
            tempByte = BitConverter.GetBytes(tempuShort)

            ' A zero low byte ends the text; a zero high byte ends it after one character.
            If tempByte(0) = 0 Then
                Exit For
            ElseIf tempByte(1) = 0 Then
                charList.Add(tempByte(0))
                Exit For
            Else
                charList.AddRange(tempByte)
            End If

        Next

        Dim tempEcoding As New ASCIIEncoding
        result = tempEcoding.GetString(charList.ToArray())
        result = result.Trim
        Return result
    End Function


    Public Sub string2Config(ByVal str As String, ByRef Config As BigConfig, ByVal Start As Short, Optional ByVal Length As Short = 10)
        If str Is Nothing Then
            Exit Sub
        End If

        str = str.Trim()

        Dim charArray As New List(Of Byte)
        Dim Ecoding As New ASCIIEncoding
        Dim j As UInt16


        For j = 1 To str.Length
            Dim tempCharString As String
            Dim tempBytes() As Byte
            tempCharString = Mid(str, j, 1)
            tempBytes = Ecoding.GetBytes(tempCharString)
            ' Default Length 10 holds at most 20 characters.
            If tempBytes.Length + charArray.Count > Length * 2 Then
                Exit For
            End If
            charArray.AddRange(tempBytes)
        Next

        ' Zero padding marks where the reader stops.
        For j = charArray.Count + 1 To (Length * 2)
            charArray.Add(0)
        Next

        For i = 0 To Length - 1
            ' Pairs bytes in the same order as read; only IndataValue is written.
            Config.ConfigList(Start + i).IndataValue = BitConverter.ToUInt16(charArray.ToArray, i * 2)
        Next
    End Sub

End Module
