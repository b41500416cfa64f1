' Stand-in for the Winsock catalog reader REGISTERLSPCOMLib.RegisterLSP: the entries of the
' stand-in catalog file (see StandInFiles).
Imports System.IO
Imports System.Text

Namespace REGISTERLSPCOMLib

    Public Class RegisterLSP
        ' Every entry as "name,id,", in file order; "" when there is no catalog.
        Public Function GetInstalledLSP() As String
            If Not File.Exists(CatalogFile) Then Return ""
            Dim result As New StringBuilder()
            For Each line As String In File.ReadAllLines(CatalogFile)
                If line.Trim() <> "" Then result.Append(line.Trim()).Append(","c)
            Next
            Return result.ToString()
        End Function
    End Class

End Namespace
