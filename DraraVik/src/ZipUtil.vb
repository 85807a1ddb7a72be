' Gzip-compresses one file into another and expands a gzip file back out, both in memory.
' CompressFile reads the whole source into a byte array before writing it through a GZipStream.
' DecompressFile inflates the whole source into a MemoryStream before creating the destination.
' The two methods share no state and can be called in any order. A missing source throws
' FileNotFoundException before any stream is opened, and an existing destination is overwritten.
Imports System.IO
Imports System.IO.Compression

Public Class ZipUtil
    ''' <summary>
    ''' Compresses the specified source file and stores it in the destination file specified.
    ''' </summary>
    ''' <param name="sourceFile"></param>
    ''' <param name="destinationFile"></param>
    ''' <remarks></remarks>
    Public Sub CompressFile(ByVal sourceFile As String, ByVal destinationFile As String)
        'verify source file exists
        If Not File.Exists(sourceFile) Then Throw New FileNotFoundException()

        'holds the bytes in memory to hold compressed file.
        Dim uncompressed() As Byte = Nothing

        'holds the original and compressed file streams
        Dim _FileStreamOriginal As FileStream = Nothing
        Dim _FileStreamCompressed As FileStream = Nothing

        'holds the gzipstream for compression
        Dim zipStream As GZipStream = Nothing

        Try
            '1. Read the uncompressed file into memory buffer
            '--------------------------------------------------

            'create a stream to the file
            _FileStreamOriginal = New FileStream(sourceFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            'create a buffer of the same size
            ReDim uncompressed(CInt(_FileStreamOriginal.Length) - 1)
            'read the original file into the buffer
            Dim bytesRead As Integer = _FileStreamOriginal.Read(uncompressed, 0, uncompressed.Length)

            '2.  Compress the file into the destination
            '-------------------------------------------

            'create the destination file and write the compressed zip file to it
            _FileStreamCompressed = New FileStream(destinationFile, FileMode.Create, FileAccess.Write)
            'create our zipstream
            zipStream = New GZipStream(_FileStreamCompressed, CompressionMode.Compress, True)
            'write the bytes to the zipped file stream
            zipStream.Write(uncompressed, 0, uncompressed.Length)

        Catch exApplication As ApplicationException
            MessageBox.Show(exApplication.Message, "An Error occured during compression", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '3. Release resources
            '------------------
            If _FileStreamOriginal IsNot Nothing Then _FileStreamOriginal.Close()
            ' The gzip stream must be closed before the compressed file stream, since closing it
            ' writes the final block and gzip footer into that still-open file.
            If zipStream IsNot Nothing Then zipStream.Close()
            If _FileStreamCompressed IsNot Nothing Then _FileStreamCompressed.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Decompresses the specified source file to the destination file passed.
    ''' </summary>
    ''' <param name="sourceFile"></param>
    ''' <param name="destinationFile"></param>
    ''' <remarks></remarks>
    Public Sub DecompressFile(ByVal sourceFile As String, ByVal destinationFile As String)
        'verify source file exists
        If Not File.Exists(sourceFile) Then Throw New FileNotFoundException()

        Dim _inFileStream As FileStream = Nothing
        Dim _outFileStream As FileStream = Nothing

        'holds the gzipstream used to decompress the file
        Dim zipStreamRead As GZipStream = Nothing

        Try
            '1.  Read the compressed file bytes into the buffer
            ' --------------------------------------------------

            'create a stream for the zip file.
            _inFileStream = New FileStream(sourceFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            'create the gzip file stream object that will be used to un zip
            zipStreamRead = New GZipStream(_inFileStream, CompressionMode.Decompress, True)

            'create the buffer to hold the unzipped data as it is read.
            Dim tempBytes(4095) As Byte

            ' The whole output is built in memory first, so the destination file is only created
            ' once the source has been fully inflated; a corrupt source throws during the loop and
            ' leaves any existing destination untouched.
            Using decompressed As New MemoryStream()
                ' Reads at most 4096 bytes per pass and writes only bytesRead of them, since the
                ' last read is usually short; Read returns 0 only at the end of the data.
                While True
                    'read the compressed file into the buffer
                    Dim bytesRead As Integer = zipStreamRead.Read(tempBytes, 0, tempBytes.Length)
                    'if we are finished then exit
                    If bytesRead = 0 Then Exit While
                    decompressed.Write(tempBytes, 0, bytesRead)
                End While

                '2.  Create destination file and decompress
                '-------------------------------
                _outFileStream = New FileStream(destinationFile, FileMode.Create)
                decompressed.WriteTo(_outFileStream)
            End Using

            _outFileStream.Flush()

        Catch exApplication As ApplicationException
            ' Reached only for ApplicationException; IO and invalid-data errors propagate to the
            ' caller after the Finally block has closed the streams.
            MessageBox.Show(exApplication.Message, "An Error occured during compression", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '3. release resources
            '----------------------
            If _inFileStream IsNot Nothing Then _inFileStream.Close()
            If zipStreamRead IsNot Nothing Then zipStreamRead.Close()
            If _outFileStream IsNot Nothing Then _outFileStream.Close()

        End Try
    End Sub
End Class
