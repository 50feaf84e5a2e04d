Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Packs and unpacks the programs' files: GZip, and a reversible scramble (ShuffleEX) whose
''' output starts with a header that lets a damaged file be refused. Both programs compile this
''' file. Each function returns "" on success and a message on failure.
''' </summary>
Public Class TCompress

    Private Const HEADER_SIZE As Integer = 12

    Public Function ReadFileStream(ByVal pFileName As String) As Byte()
        Return File.ReadAllBytes(pFileName)
    End Function

    Public Sub WriteFileStream(ByVal pFileName As String, ByVal pData() As Byte)
        File.WriteAllBytes(pFileName, pData)
    End Sub

    Public Function GZipCompress(ByVal pSource() As Byte, ByRef pDest() As Byte) As String
        Try
            Using ms As New MemoryStream
                Using gz As New GZipStream(ms, CompressionMode.Compress)
                    gz.Write(pSource, 0, pSource.Length)
                End Using
                pDest = ms.ToArray()
            End Using
            Return ""
        Catch ex As Exception
            Return "GZipCompress: " & ex.Message
        End Try
    End Function

    Public Function GZipDecompress(ByVal pSource() As Byte, ByRef pDest() As Byte) As String
        Try
            Using gz As New GZipStream(New MemoryStream(pSource), CompressionMode.Decompress)
                Using ms As New MemoryStream
                    gz.CopyTo(ms)
                    pDest = ms.ToArray()
                End Using
            End Using
            Return ""
        Catch ex As Exception
            Return "GZipDecompress: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' pShuffle True scrambles pSource into pDest behind a 12-byte header ("SHF", the key, the
    ''' length and the byte sum, high byte first); False checks that header and restores the bytes.
    ''' Each byte is XORed with a stream of the key and its position, then its bits are turned
    ''' left by the key.
    ''' </summary>
    Public Function ShuffleEX(ByVal pSource() As Byte, ByRef pDest() As Byte, ByVal pShuffle As Boolean, ByVal pKey As Integer) As String
        Dim i As Integer
        Dim nLength As Integer
        Dim nSum As Long
        Dim nShift As Integer = pKey And 7
        Dim nByte As Integer

        Try
            If pShuffle Then
                nLength = pSource.Length
                ReDim pDest(HEADER_SIZE + nLength - 1)
                For i = 0 To nLength - 1
                    nSum = (nSum + pSource(i)) And &HFFFFFFFFL
                    nByte = pSource(i) Xor KeyStream(pKey, i)
                    pDest(HEADER_SIZE + i) = CByte(((nByte << nShift) Or (nByte >> (8 - nShift))) And &HFF)
                Next
                pDest(0) = Asc("S") : pDest(1) = Asc("H") : pDest(2) = Asc("F") : pDest(3) = CByte(pKey And &HFF)
                WriteUInt(pDest, 4, CUInt(nLength))
                WriteUInt(pDest, 8, CUInt(nSum))
            Else
                If pSource.Length < HEADER_SIZE OrElse pSource(0) <> Asc("S") OrElse pSource(1) <> Asc("H") OrElse pSource(2) <> Asc("F") OrElse pSource(3) <> (pKey And &HFF) Then
                    Return "ShuffleEX: not a packed file"
                End If
                nLength = CInt(ReadUInt(pSource, 4))
                If nLength <> pSource.Length - HEADER_SIZE Then Return "ShuffleEX: length error"
                ReDim pDest(nLength - 1)
                For i = 0 To nLength - 1
                    nByte = pSource(HEADER_SIZE + i)
                    nByte = ((nByte >> nShift) Or (nByte << (8 - nShift))) And &HFF
                    pDest(i) = CByte(nByte Xor KeyStream(pKey, i))
                    nSum = (nSum + pDest(i)) And &HFFFFFFFFL
                Next
                If nSum <> ReadUInt(pSource, 8) Then Return "ShuffleEX: sum error"
            End If
            Return ""
        Catch ex As Exception
            Return "ShuffleEX: " & ex.Message
        End Try
    End Function

    Private Function KeyStream(ByVal pKey As Integer, ByVal pIndex As Integer) As Integer
        Return ((pIndex * 73 + pKey * 151 + (pIndex >> 8)) And &HFF)
    End Function

    Private Sub WriteUInt(ByVal pBuffer() As Byte, ByVal pOffset As Integer, ByVal pValue As UInteger)
        pBuffer(pOffset) = CByte(pValue >> 24)
        pBuffer(pOffset + 1) = CByte((pValue >> 16) And &HFF)
        pBuffer(pOffset + 2) = CByte((pValue >> 8) And &HFF)
        pBuffer(pOffset + 3) = CByte(pValue And &HFF)
    End Sub

    Private Function ReadUInt(ByVal pBuffer() As Byte, ByVal pOffset As Integer) As UInteger
        Return (CUInt(pBuffer(pOffset)) << 24) Or (CUInt(pBuffer(pOffset + 1)) << 16) Or (CUInt(pBuffer(pOffset + 2)) << 8) Or pBuffer(pOffset + 3)
    End Function

End Class
