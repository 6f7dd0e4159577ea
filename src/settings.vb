' Saves and restores the program settings as XML, by default to settings.xml in the current
' working directory, with Save writing this instance and Load returning a new one.
Imports System.IO
Imports System.Xml.Serialization

Public Class Settings
    Public FolderSource As String = ""
    Public FolderDestination As String = ""
    Public Options As Byte = 0
    Public Language As String = "en"

    ''' <summary>
    ''' FileMode.Create replaces any existing file, so its whole previous content is lost.
    ''' </summary>
    Public Sub Save(Optional ByVal File As String = "settings.xml")
        Dim fs As FileStream = New FileStream(File, FileMode.Create)
        Dim x As XmlSerializer = New XmlSerializer(Me.GetType)

        x.Serialize(fs, Me)
        fs.Close()
    End Sub

    Public Function Load(Optional ByVal File As String = "settings.xml")
        Dim fs As FileStream = New FileStream(File, FileMode.Open)
        Dim x As XmlSerializer = New XmlSerializer(Me.GetType)
        Dim valore As Settings

        Try
            valore = x.Deserialize(fs)
        Catch
            valore = Nothing
        End Try

        fs.Close()
        Return valore
    End Function
End Class
