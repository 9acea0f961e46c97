Module CaricamentoFile
    Public Sub OpenFileFromByte(ByVal FileInByte() As Byte, ByVal DestinationFile As String, Optional ByVal OpenFile As Boolean = False)
        ' Overwrites DestinationFile if it already exists.
        IO.File.WriteAllBytes(DestinationFile, FileInByte) 'Convert and Save the Byte to Orignial 
        If OpenFile = True Then Process.Start(DestinationFile) 'Open that file in its default associated application
    End Sub
    Public Function ConvertFileToByte(ByVal FileName As String) As Byte()
        Dim file As New IO.FileInfo(FileName)
        ' Length is read before opening, so only that many bytes are returned even if the file
        ' grows.
        Dim numBytes As Long = file.Length 'Find the length of the file to be converted 
        Using fStream As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Using br As New IO.BinaryReader(fStream)
                Dim data As Byte() = br.ReadBytes(numBytes)
                br.Dispose()
                fStream.Dispose()
                br.Close()
                fStream.Close()
                Return data 'Returned Byte Array
            End Using
        End Using
    End Function
End Module
