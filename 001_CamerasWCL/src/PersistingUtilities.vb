Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Provides utilities for Persisting Data
''' </summary>
Public Module PersistingUtilities

    ''' <summary>
    ''' Persists a Serializable data to a file
    ''' </summary>
    ''' <param name="data">The object to Persist</param>
    ''' <param name="datafile">The file to Persist (must be created or overwritten)</param>
    Public Sub PersistData(ByVal data As Object, ByVal datafile As String)
        Dim bf As New BinaryFormatter
        bf.AssemblyFormat = Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple
        With bf
            Using fs As New FileStream(datafile, FileMode.Create, FileAccess.Write, FileShare.None)
                .Serialize(fs, data)
            End Using
        End With
    End Sub

    ''' <summary>
    ''' Restores a Serializable object from a file
    ''' </summary>
    ''' <param name="datafile">The file to Restore from (must exists)</param>
    ''' <returns>The Restored object</returns>
    Public Function LoadData(ByVal datafile As String) As Object
        Dim res As Object
        Dim bf As New BinaryFormatter
        bf.AssemblyFormat = Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple
        With bf
            Using str As Stream = File.OpenRead(datafile)
                res = .Deserialize(str)
            End Using
        End With

        Return res
    End Function
End Module
