' Reads text resources embedded in the executing assembly and builds regular expressions from
' them. Resource names are completed with this class's namespace and a dot unless they already
' carry it. LoadFileContent reports a missing resource or a read failure through ErrorReporter and
' returns an empty string. LoadRegEx relies on that empty result to return Nothing, so callers get
' Nothing for a missing resource, empty content or an invalid pattern alike.
Imports System
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Reflection

Public Class EmbeddedResources
    Shared _asm As Assembly = Assembly.GetExecutingAssembly()

    Public Shared _defaultNamespace As String = GetType(EmbeddedResources).Namespace & "."
    Private Shared Function UpdateResourceName(name As String) As String
        ' Because an already-prefixed name is left alone, callers may pass either the short or the
        ' full name.
        If name.StartsWith(_defaultNamespace) Then
            Return name
        Else
            Return _defaultNamespace & name
        End If
    End Function

    Public Shared Function LoadFileContent(ByVal textFileResourceName As String, _
                                           Optional contentEncoding As Encoding = Nothing) As String
        Dim stream As Stream = Nothing
        Dim reader As StreamReader = Nothing
        If contentEncoding Is Nothing Then
            contentEncoding = Encoding.Default
        End If
        Try
            textFileResourceName = UpdateResourceName(textFileResourceName)
            stream = _asm.GetManifestResourceStream(textFileResourceName)
            ' A missing resource opens a message dialog and returns an empty string, which callers
            ' cannot tell apart from an empty file.
            If (stream Is Nothing) Then
                ErrorReporter.ShowMessage("The embedded Resource '" & textFileResourceName & "' is not defined!")
                Return String.Empty
            End If
            reader = New StreamReader(stream)

            Return reader.ReadToEnd()
        Catch ex As Exception
            ErrorReporter.ReportException(ex)
            Return String.Empty
        Finally
            ' The Finally block closes both objects on every exit path, including the early
            ' Returns.
            If reader IsNot Nothing Then reader.Close()
            If stream IsNot Nothing Then stream.Close()
        End Try
    End Function

    ''' <summary>
    ''' Passing Nothing for options means RegexOptions.None.
    ''' </summary>
    Public Shared Function LoadRegEx(ByVal regexResourceName As String, Optional ByVal options As System.Text.RegularExpressions.RegexOptions = Nothing) As Regex
        Try
            Dim regexPattern As String = LoadFileContent(regexResourceName)
            ' An empty pattern here also covers a missing resource or a read error.
            If regexPattern.Length = 0 Then
                Return Nothing
            End If
            ' An invalid pattern throws here and is reported, and the method then returns Nothing.
            Return New System.Text.RegularExpressions.Regex(regexPattern, options)
        Catch ex As Exception
            ErrorReporter.ReportException(ex)
            Return Nothing
        End Try
    End Function

End Class
