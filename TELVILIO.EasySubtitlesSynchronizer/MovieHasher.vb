Imports System.IO

''' <summary>
''' The movie hash that the subtitle service matches: the file size plus the 64-bit little-endian
''' words of the first and the last 64 KiB, wrapping at 2^64, as 16 lowercase hex digits.
''' </summary>
Public Class MovieHasher

    Private Const ChunkSize As Integer = 65536
    Private Shared ReadOnly Wrap As Decimal = 18446744073709551616D

    Public Function ComputeHash2(ByVal fullFileName As String) As String
        Using fs As New FileStream(fullFileName, FileMode.Open, FileAccess.Read)
            Dim hash As Decimal = fs.Length
            hash = (hash + SumOfWords(fs, 0)) Mod Wrap
            hash = (hash + SumOfWords(fs, Math.Max(0, fs.Length - ChunkSize))) Mod Wrap
            Return CULng(hash).ToString("x16")
        End Using
    End Function

    Private Shared Function SumOfWords(ByVal fs As FileStream, ByVal start As Long) As Decimal
        Dim buffer(ChunkSize - 1) As Byte
        fs.Position = start
        Dim read As Integer = 0
        Dim n As Integer
        Do
            n = fs.Read(buffer, read, ChunkSize - read)
            read += n
        Loop While n > 0 AndAlso read < ChunkSize
        Dim sum As Decimal = 0
        For i As Integer = 0 To read - 8 Step 8
            sum = (sum + BitConverter.ToUInt64(buffer, i)) Mod Wrap
        Next
        Return sum
    End Function

End Class
