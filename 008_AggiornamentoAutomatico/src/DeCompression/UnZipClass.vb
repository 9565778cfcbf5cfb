Imports System.IO
Imports System.IO.Compression

Namespace DeCompression

   ''' <summary>
   ''' Estrae un archivio zip in una cartella: pr(0) = file zip, pr(1) = cartella di destinazione.
   ''' I file già presenti nella destinazione vengono sovrascritti.
   ''' </summary>
   Public Class UnZipClass

      Public Sub UnZip(ByVal pr As String())
         Using archivio As ZipArchive = ZipFile.OpenRead(pr(0))
            For Each voce As ZipArchiveEntry In archivio.Entries
               Dim destinazione As String = Path.Combine(pr(1), voce.FullName)
               If voce.Name.Length = 0 Then
                  Directory.CreateDirectory(destinazione)
               Else
                  Directory.CreateDirectory(Path.GetDirectoryName(destinazione))
                  voce.ExtractToFile(destinazione, True)
               End If
            Next
         End Using
      End Sub

   End Class

End Namespace
