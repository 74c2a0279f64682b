' Checks that a directory exists and holds the named file, returning their joined path or Nothing
' after showing a message box.
Imports Microsoft.VisualBasic
Imports System
Public Class Utilities

    ''' <summary> Combine two paths, return null if combination of error</summary>
    Public Function CombinePath(path As String, filename As String) As String
        Try
            If System.IO.Directory.Exists(path) = False Then
                MessageBox.Show("Path" & path & " is not a valid directory!", Application.ProductName)
                Return Nothing
            End If

            ' If filename is rooted, Path.Combine returns it alone, ignoring path.
            Dim myDir As String = System.IO.Path.Combine(path, filename)
            If System.IO.File.Exists(myDir) = False Then
                MessageBox.Show("File " & myDir & " does not exits!", Application.ProductName)
                Return Nothing
            End If

            Return myDir

        Catch ex As Exception
            ' Exceptions such as invalid path characters end here with a generic message.
            MessageBox.Show("Error in combining paths!", Application.ProductName)
            Return Nothing
        End Try
    End Function

End Class
