Option Explicit On

Imports System.Data.OleDb

''' <summary>
''' The application class behind Global.asax, compiled into App.dll.
''' </summary>
Public Class Global_asax
    Inherits System.Web.HttpApplication

    ''' <summary>
    ''' Loads the SystemSettings row into the new session, each column under its own name, so that
    ''' the pages find the settings there. It connects the way the pages do.
    ''' </summary>
    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        Dim conn As New OleDbConnection("Provider=SQLNCLI11;" & System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
        Dim command As New OleDbCommand("SELECT * FROM [SystemSettings]", conn)

        Try
            conn.Open()
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                For i As Integer = 0 To reader.FieldCount - 1
                    Session(reader.GetName(i)) = reader(i)
                Next
            End If
            reader.Close()
        Finally
            conn.Close()

            command.Dispose()
            conn.Dispose()
        End Try
    End Sub

End Class
