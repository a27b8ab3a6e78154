''' <summary>
''' Checks that the program can write into a folder (the data folder must be usable).
''' </summary>
Public Class clsPermissions
    ''' <summary>
    ''' Creates the folder when it is missing, then writes and deletes a small file in it.
    ''' Returns False when either step is refused.
    ''' </summary>
    Public Function CanWrite(ByVal folder As String) As Boolean
        Try
            If Not IO.Directory.Exists(folder) Then IO.Directory.CreateDirectory(folder)
            Dim probe As String = IO.Path.Combine(folder, "~write_test_" & Guid.NewGuid().ToString("N") & ".tmp")
            IO.File.WriteAllText(probe, "")
            IO.File.Delete(probe)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
