Imports System.IO
Imports System.Xml.Serialization

Public Class XML

    ''' <summary>
    ''' The XmlSerializer text of a structure or an array of structures, as sent to the deploy
    ''' point and written as Meta.Xml.
    ''' </summary>
    Public Shared Function structToXML(ByVal Value As Object) As String
        Dim Serializer As New XmlSerializer(Value.GetType())
        Using Writer As New StringWriter()
            Serializer.Serialize(Writer, Value)
            Return Writer.ToString()
        End Using
    End Function

End Class
