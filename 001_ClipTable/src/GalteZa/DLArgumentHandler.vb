Imports System.Xml

Namespace GalteZa.DLCoreEngineCs.Common
''' <summary>
''' Holds the command-line arguments and adds those listed in an XML config file:
''' &lt;arguments&gt;&lt;argument&gt;/switch:value&lt;/argument&gt;...&lt;/arguments&gt;.
''' The file's arguments go after the command line's, so a switch given on the command line wins.
''' </summary>
Public Class DLArgumentHandler

    Private ArgList As List(Of String)

    ''' <summary>Separates a switch from its value, as in /LimitInputSizeKb:1024.</summary>
    Public Property ArgumentEq As String = ":"
    ''' <summary>Starts every switch, as in /ConfigFile.</summary>
    Public Property ArgumentSwitch As String = "/"

    Public Sub New(ByVal arguments As String())
        If arguments Is Nothing Then
            ArgList = New List(Of String)
        Else
            ArgList = New List(Of String)(arguments)
        End If
    End Sub

    Public ReadOnly Property Args As String()
        Get
            Return ArgList.ToArray
        End Get
    End Property

    ''' <summary>The value of the ConfigFile switch (the path of the XML file), Nothing when absent.</summary>
    Public Function GetXmlConfigFileFromArgs() As String
        Dim prefix As String = ArgumentSwitch & "ConfigFile" & ArgumentEq
        For Each a In ArgList
            If a IsNot Nothing AndAlso a.StartsWith(prefix, StringComparison.OrdinalIgnoreCase) Then
                Return a.Substring(prefix.Length).Trim(""""c)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Appends the text of every argument element of the file; a text without the leading switch
    ''' character gets it. A missing or malformed file throws.
    ''' </summary>
    Public Sub AddArgsFromXmlFile(ByVal fileName As String)
        Dim doc As New XmlDocument
        doc.Load(fileName)
        For Each node As XmlNode In doc.SelectNodes("/arguments/argument")
            Dim arg As String = node.InnerText.Trim
            If arg <> "" Then
                If Not arg.StartsWith(ArgumentSwitch) Then
                    arg = ArgumentSwitch & arg
                End If
                ArgList.Add(arg)
            End If
        Next
    End Sub

End Class
End Namespace
