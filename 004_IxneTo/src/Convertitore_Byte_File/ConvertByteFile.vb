' Moves whole files between disk and byte arrays. One function reads a file's entire contents into
' an array, and the other writes an array out as a file at the given path.
Option Strict On
Option Explicit On

Imports System.IO

Namespace Convertitore_Byte_File
Module ConvertByteFile

    Friend Function SaveFileToByteArray(ByVal fileName As String) As Byte()
        Dim fileBytes As Byte() = Nothing
        fileBytes = File.ReadAllBytes(fileName)
        Return fileBytes.ToArray
    End Function

    Friend Sub SaveByteArrayToFile(ByVal byteArray As Byte(), ByVal fileName As String)
        Dim stream As MemoryStream
        stream = New MemoryStream(byteArray, True)
        stream.Write(byteArray, 0, byteArray.Length)
        Dim fs As FileStream
        ' FileMode.Create replaces any existing file, so the file ends up holding exactly the
        ' array's bytes.
        fs = New FileStream(fileName, FileMode.Create)
        stream.WriteTo(fs)
        fs.Close()
        stream.Close()
    End Sub

End Module
End Namespace
