' Stand-in for SevenZipSharp (SevenZipBase, SevenZipExtractor): SharpCompress does the extraction.
Imports SharpCompress.Archives
Imports SharpCompress.Common
Imports SharpCompress.Readers

Namespace SevenZip
    Public Class ProgressEventArgs
        Inherits EventArgs
        Public Sub New(percentDone As Byte)
            Me.PercentDone = percentDone
        End Sub

        ''' <summary>Share of the archive's unpacked bytes written so far, 0 to 100.</summary>
        Public ReadOnly Property PercentDone As Byte
    End Class

    Public MustInherit Class SevenZipBase
        ''' <summary>The native 7-Zip library the caller names; SharpCompress is managed and needs none, so it is only kept.</summary>
        Public Shared ReadOnly Property LibraryPath As String

        Public Shared Sub SetLibraryPath(libraryPath As String)
            _LibraryPath = libraryPath
        End Sub
    End Class

    Public Class SevenZipExtractor
        Inherits SevenZipBase
        Implements IDisposable
        Private ReadOnly VArchivePath As String

        Public Event Extracting As EventHandler(Of ProgressEventArgs)
        Public Event ExtractionFinished As EventHandler(Of EventArgs)

        Public Sub New(archiveFullName As String)
            If Not IO.File.Exists(archiveFullName) Then Throw New IO.FileNotFoundException(archiveFullName, archiveFullName)
            VArchivePath = archiveFullName
        End Sub

        ''' <summary>ExtractArchive opens and closes the archive itself, so nothing stays held to release here.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>Writes every entry under directory, keeping the archive's folders and overwriting files; Extracting reports each new percent, ExtractionFinished the end.</summary>
        Public Sub ExtractArchive(directory As String)
            IO.Directory.CreateDirectory(directory)
            Dim options As New ExtractionOptions With {.ExtractFullPath = True, .Overwrite = True}
            Using archive As IArchive = ArchiveFactory.Open(VArchivePath, New ReaderOptions())
                VTotal = archive.TotalUncompressSize
                VDone = 0
                VLastPercent = -1
                If archive.IsSolid OrElse archive.Type = ArchiveType.SevenZip Then
                    ' Solid and 7z archives are read in one pass, entry after entry.
                    Using reader As IReader = archive.ExtractAllEntries()
                        While reader.MoveToNextEntry()
                            If Not reader.Entry.IsDirectory Then reader.WriteEntryToDirectory(directory, options)
                            EntryDone(reader.Entry)
                        End While
                    End Using
                Else
                    For Each entry As IArchiveEntry In archive.Entries
                        If Not entry.IsDirectory Then entry.WriteToDirectory(directory, options)
                        EntryDone(entry)
                    Next
                End If
            End Using
            RaiseEvent ExtractionFinished(Me, EventArgs.Empty)
        End Sub

        Private VTotal, VDone As Long, VLastPercent As Integer

        Private Sub EntryDone(entry As IEntry)
            If Not entry.IsDirectory Then VDone += entry.Size
            Dim percent As Integer = If(VTotal > 0, CInt(Math.Min(100L, VDone * 100L \ VTotal)), 100)
            If percent = VLastPercent Then Return
            VLastPercent = percent
            RaiseEvent Extracting(Me, New ProgressEventArgs(CByte(percent)))
        End Sub
    End Class
End Namespace
