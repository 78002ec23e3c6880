Imports System.IO
Imports System.IO.Packaging

''' <summary>
''' Adds files to a ZIP package.
''' </summary>
Public Module YZip

    ''' <summary>
    ''' Adds the file as a part named after it, with its content.
    ''' </summary>
    Public Sub AddFileToZip(ByVal zip As Package, ByVal fileToAdd As String)
        Dim partUri As Uri = PackUriHelper.CreatePartUri(New Uri(Path.GetFileName(fileToAdd), UriKind.Relative))
        If zip.PartExists(partUri) Then zip.DeletePart(partUri)
        Dim part As PackagePart = zip.CreatePart(partUri, Net.Mime.MediaTypeNames.Application.Zip, CompressionOption.Normal)
        Using source As New FileStream(fileToAdd, FileMode.Open, FileAccess.Read), target As Stream = part.GetStream()
            source.CopyTo(target)
        End Using
    End Sub

End Module
