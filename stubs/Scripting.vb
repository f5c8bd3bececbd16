' Stand-in for the Scripting runtime's FileSystemObject and Folder (scrrun COM library),
' with the members ZenbeNix calls.
Namespace Scripting
    Public Class FileSystemObject
        ''' <summary>Throws IO.DirectoryNotFoundException for a missing folder, as the COM call raises an error.</summary>
        Public Function GetFolder(ByVal path As String) As Folder
            Dim local As String = LocalPath.Map(path)
            If Not IO.Directory.Exists(local) Then Throw New IO.DirectoryNotFoundException(path)
            Return New Folder(local)
        End Function

        Public Function FileExists(ByVal path As String) As Boolean
            Return IO.File.Exists(LocalPath.Map(path))
        End Function
    End Class

    Public Class Folder
        Private ReadOnly m_sPath As String

        Friend Sub New(ByVal path As String)
            m_sPath = path
        End Sub

        ''' <summary>Total bytes of every file below the folder, sub-folders included.</summary>
        Public ReadOnly Property Size As Double
            Get
                Dim total As Double = 0
                For Each f As String In IO.Directory.GetFiles(m_sPath, "*", IO.SearchOption.AllDirectories)
                    total += New IO.FileInfo(f).Length
                Next
                Return total
            End Get
        End Property
    End Class
End Namespace
