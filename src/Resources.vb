''' <summary>
''' Holds string settings in one shared instance, GetObject, which Reset replaces with an empty one.
''' CreateDefaultResources fills in the known keys. ReadConfigFile then overwrites only those keys
''' from "key=value" lines in the ini file, so it has to run after the defaults are created.
''' </summary>
Public Class Resources

    Public Shared GetObject As New Resources

    Public Dictionary As Dictionary(Of String, String)

    Public FileConfig As String

    Sub New()

        Dictionary = New Dictionary(Of String, String)
        FileConfig = "Resources\wrc.ini"

    End Sub

    Shared Sub Reset()
        GetObject = New Resources
    End Sub

    Sub SetConfigSetting(ByVal key As String, ByVal value As String)

        ' Adds the key if it is absent and overwrites it otherwise. The getters below throw if the
        ' key is absent.
        Dictionary.Item(key) = value

    End Sub

    Function GetConfigSetting(ByVal key As String)

        Return Dictionary.Item(key)

    End Function

    Function GetConfigSettingColor(ByVal key As String)

        Return Split(Dictionary.Item(key), ",")

    End Function

    Sub CreateDefaultResources()

        Dictionary.Clear()

        Dictionary.Add("DELAYTIME", "1")
        Dictionary.Add("VARIANCETIME", "1")
        Dictionary.Add("SIZEPOS", "True")
        Dictionary.Add("XPOS", "")
        Dictionary.Add("YPOS", "")
        Dictionary.Add("XSIZE", "")
        Dictionary.Add("YSIZE", "")
        Dictionary.Add("PROXY", "")
        Dictionary.Add("DATABASENAME", "")
        Dictionary.Add("COUNTRYCODES", "com,de,us,fr,es")

    End Sub

    Sub ReadConfigFile()

        Dim fileReader As String() = {""}
        Dim i As Integer = 0

        Try
            ' If the file cannot be read, the single empty line stays, so the loop has nothing to
            ' apply.
            fileReader = System.IO.File.ReadAllLines(FileConfig)
        Catch ex As Exception

        End Try

        While i <= fileReader.Length - 1

            Dim key As String = ""
            Dim value As String = ""

            Try
                ' For a line without "=", the key is still set before indexing the value throws. A
                ' known key then becomes "". In "a=b=c", only "b" is kept.
                key = fileReader(i).Split("=")(0)
                value = fileReader(i).Split("=")(1)
            Catch ex As Exception

            End Try

            If Dictionary.ContainsKey(key) Then
                Dictionary.Item(key) = value
            End If

            i += 1

        End While

    End Sub

End Class
