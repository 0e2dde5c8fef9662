Namespace Exception

    ''' <summary>Formats an exception, its inner exceptions and their stack traces as one text for logging.</summary>
    Friend Class ExceptionWrapper
        Private ReadOnly m_Exception As System.Exception

        Public Sub New(ByVal ex As System.Exception)
            m_Exception = ex
        End Sub

        ''' <summary>
        ''' Walks from the wrapped exception through each InnerException, outermost first, writing
        ''' the full type name, message and any stack trace; an exception with one inner gives "A: m
        ''' ---&gt; B: n" plus traces, and Nothing gives an empty string.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder()
            Dim ex As System.Exception = m_Exception
            While ex IsNot Nothing
                ' The arrow goes only between entries.
                If sb.Length > 0 Then sb.Append(" ---> ")
                sb.Append(ex.GetType().FullName).Append(": ").Append(ex.Message)
                If ex.StackTrace IsNot Nothing Then sb.Append(Environment.NewLine).Append(ex.StackTrace)
                ex = ex.InnerException
            End While
            Return sb.ToString()
        End Function
    End Class

End Namespace
