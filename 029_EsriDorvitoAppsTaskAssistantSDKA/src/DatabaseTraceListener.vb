' Logs semicolon-separated trace messages as rows of the TALog table through ODBC. Write splits a
' message into three fields (Task, Operator, EntryDate) or four (adding Notes) and builds a
' parameterised INSERT. ExecuteSQL then opens a fresh connection for that one statement, binds the
' values in order, runs it and closes the connection. Any other field count builds no statement,
' and any exception is swallowed, so logging never raises an error to the caller.
Imports System.Data
Imports System.Data.Odbc

Public Class DatabaseTraceListener
    Inherits TraceListener

    Private msConnection As String

    Public Sub New(ByVal sConnection As String, ByVal sName As String)

        MyBase.New(sName)

        ' The argument is a data source name, not a full connection string: "TaskLog" becomes
        ' "DSN=TaskLog".
        msConnection = "DSN=" & sConnection

    End Sub

    Public Overrides Sub Write(ByVal message As String)

        Dim sSQL As String = ""
        Dim aValues As String() = New String() {}

        Try

            Dim aStr As String() = message.Split(";".ToCharArray)

            ' "A;B;C" gives three fields and "A;B;C;D" gives four. "A;B" or "A;B;C;D;E" leaves
            ' sSQL empty, so ExecuteSQL does nothing.
            If aStr.Length = 3 Then

                sSQL = "INSERT INTO TALog (Task, Operator, EntryDate) Values(?,?,?)"
                aValues = New String() {aStr(0), aStr(1), aStr(2)}

            ElseIf aStr.Length = 4 Then

                sSQL = "INSERT INTO TALog (Task, Operator, EntryDate, Notes) Values(?,?,?,?)"
                aValues = New String() {aStr(0), aStr(1), aStr(2), aStr(3)}

            End If

            ExecuteSQL(sSQL, aValues)

        Catch ex As Exception
            Return
        End Try

    End Sub

    Public Overrides Sub WriteLine(ByVal message As String)

        Write(message)

    End Sub

    ''' <summary>
    ''' Needs all four fields, because the row is matched on Task, Operator and EntryDate.
    ''' </summary>
    Private Sub UpdateLogEntry(ByVal message As String)

        Dim sSQL As String = ""
        Dim aValues As String() = New String() {}

        Try

            Dim aStr As String() = message.Split(";".ToCharArray)

            If aStr.Length = 3 Then
                'can't update without a Note
            ElseIf aStr.Length = 4 Then

                sSQL = "UPDATE TALog SET Notes = ? WHERE Task = ? AND Operator = ? AND EntryDate = ?"
                ' ODBC "?" markers are positional, so the Notes value comes first to match the SET
                ' clause before the WHERE values.
                aValues = New String() {aStr(3), aStr(0), aStr(1), aStr(2)}

            End If

            ExecuteSQL(sSQL, aValues)

        Catch ex As Exception
            Return
        End Try

    End Sub

    Private Sub ExecuteSQL(ByVal sQuery As String, ByVal aValues As String())

        ' An empty query means the message had an unsupported field count, so no connection is
        ' opened.
        If sQuery.Length > 0 Then

            Dim nConn As OdbcConnection = Nothing
            Dim nCmd As IDbCommand = Nothing

            Try

                nConn = New OdbcConnection(msConnection)
                nConn.Open()
                nCmd = New OdbcCommand(sQuery, nConn)

                ' Parameters are unnamed, so the order of aValues must match the order of the "?"
                ' markers.
                For Each sValue As String In aValues
                    Dim nParam As IDbDataParameter = nCmd.CreateParameter()
                    nParam.Value = sValue
                    nCmd.Parameters.Add(nParam)
                Next

                nCmd.ExecuteNonQuery()

            Catch ex As Exception
                Return
            Finally

                If Not nCmd Is Nothing Then
                    nCmd = Nothing
                End If

                ' Close only when Open succeeded, since the connection can still be closed if Open
                ' threw.
                If Not nConn Is Nothing AndAlso nConn.State = ConnectionState.Open Then
                    nConn.Close()
                End If
                nConn = Nothing

            End Try

        End If

    End Sub

End Class
