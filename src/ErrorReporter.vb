''' <summary>
''' Turns messages and exceptions into text and shows them in a modal PreviewForm through
''' ShowMessage, which every other method here ends in. Exception reports unwrap one
''' TargetInvocationException layer and then list the type, message and stack trace of each
''' exception down the inner-exception chain.
''' </summary>
Public NotInheritable Class ErrorReporter

    Public Shared Sub ShowMessage(ByVal info As String)
        ' The dialog blocks until it is closed, and then it is disposed.
        Using err As New PreviewForm()
            err.SetMessageText(info)
            err.ShowDialog()
        End Using
    End Sub

    Public Shared Sub ShowFormattedMessage(ByVal info As String, ByVal args As Object())
        ' A format string whose placeholders exceed the given arguments throws FormatException
        ' before anything is shown.
        ShowMessage(String.Format(info, args))
    End Sub

    Public Shared Sub ReportFormattedException(ByVal ex As Exception, ByVal info As String, ByVal args() As Object)
        ReportExceptionWithMessage(ex, String.Format(info, args))
    End Sub

    Public Shared Sub ReportException(ByVal ex As Exception)
        ReportExceptionWithMessage(ex, String.Empty)
    End Sub

    Public Shared Sub ReportExceptionWithMessage(ByVal ex As Exception, ByVal info As String)
        Dim errMsg As New System.Text.StringBuilder(500)
        errMsg.Append("An ERROR occured!")
        ' The caller's text follows the header directly, with no separator.
        errMsg.Append(info)
        If TypeOf ex Is System.Reflection.TargetInvocationException AndAlso ex.InnerException IsNot Nothing Then
            ex = ex.InnerException
        End If
        ' The loop runs at least once, so ex must not be Nothing.
        Do
            errMsg.Append(vbCrLf)
            errMsg.Append(vbCrLf)
            errMsg.AppendFormat("--> Exception Type: {0}{1}", ex.[GetType]().ToString(), vbCrLf)
            errMsg.AppendFormat("--> Message       : {0}{1}", ex.Message, vbCrLf)
            errMsg.AppendFormat("--> Stack Trace   : {0}{1}", ex.StackTrace, vbCrLf)
            ex = ex.InnerException
        Loop While ex IsNot Nothing
        ' A row of asterisks between blank lines closes the report.
        errMsg.AppendFormat("{0}{0}*************************{0}{0}", vbCrLf)

        ShowMessage(errMsg.ToString())
    End Sub
End Class
