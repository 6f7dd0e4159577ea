' Holds the user-visible text strings of one interface language as public fields, so XmlSerializer
' can read them from an XML file whose elements match the field names.
Imports System.IO
Imports System.Xml.Serialization

Public Class Language
    Public FolderSource As String
    Public FolderTarget As String
    Public ModeConservative As String
    Public ModeForced As String
    Public ModeIgnoreErrors As String
    Public ModeDisableAttributesChecking As String
    Public Options As String
    Public File As String
    Public Start As String
    Public Esc As String
    Public About As String
    Public Err As String
    Public Warning As String
    Public Information As String
    Public Lang As String
    Public MsgSourceNoExists As String
    Public MsgTargetNoExists As String
    Public MsgTargetCreateError As String
    Public MsgTargetNotInSource As String
    Public MsgParamError As String
    Public MsgBadTermination As String
    Public Description As String

    ''' <summary>
    ''' Returns a separate deserialized instance rather than filling this one, or Nothing when the
    ''' XML cannot be read; a missing file throws from the FileStream constructor, outside the Try.
    ''' </summary>
    Public Function Load(ByVal File As String)
        Dim fs As FileStream = New FileStream(File, FileMode.Open)
        Dim x As XmlSerializer = New XmlSerializer(Me.GetType)
        Dim valore As Language

        Try
            valore = x.Deserialize(fs)
        Catch
            valore = Nothing
        End Try
        fs.Close()
        Return valore
    End Function
End Class
