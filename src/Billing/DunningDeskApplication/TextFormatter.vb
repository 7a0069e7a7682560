' Turns in-memory data into text and writes it to disk: JoinRowsToText yields comma-joined lines,
' ToJsonText a flat JSON object of string pairs, and FormatTable a padded plain-text grid.
' BuildFilePath and WriteTextFile then place a result in a file. Each function works only on its
' arguments, with no shared state.
Imports System.IO

Namespace Billing.DunningDeskApplication
Public Module TextFormatter
    Function JoinRowsToText(result As List(Of List(Of String))) As String
        If result Is Nothing OrElse result.Count = 0 Then
            Return String.Empty
        End If

        Dim lines As New List(Of String)()

        For Each row In result
            Dim cleanRow As New List(Of String)()
            For Each field In row
                ' Fields are not quoted, so commas inside a value become spaces to keep the column
                ' count fixed: Acme, Inc and 12 give the line Acme  Inc,12.
                Dim f As String = field.Replace(",", " ")
                f = f.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                cleanRow.Add(f)
            Next

            lines.Add(String.Join(",", cleanRow))
        Next

        Return String.Join(Environment.NewLine, lines)
    End Function

    Public Function ToJsonText(fields As Dictionary(Of String, String)) As String
        If fields Is Nothing OrElse fields.Count = 0 Then
            Return "{}"
        End If

        Dim lines As New List(Of String)()
        lines.Add("{")

        Dim count As Integer = 0
        Dim total As Integer = fields.Count

        For Each kvp In fields
            count += 1
            Dim escapedKey As String = """" & EscapeJson(kvp.Key) & """"
            Dim escapedVal As String = """" & EscapeJson(kvp.Value) & """"

            ' The running count marks the last entry, which gets no trailing comma.
            Dim comma As String = If(count < total, ",", "")

            lines.Add("  " & escapedKey & ": " & escapedVal & comma)
        Next

        lines.Add("}")

        Return String.Join(Environment.NewLine, lines)
    End Function

    Private Function EscapeJson(text As String) As String
        ' Backslashes go first, so the ones added for quotes and control characters stay single.
        Dim escaped As String = text.Replace("\", "\\").Replace("""", "\""")
        Return System.Text.RegularExpressions.Regex.Replace(escaped, "[\x00-\x1F]", Function(m) "\u" & AscW(m.Value).ToString("x4"))
    End Function

    Public Function FormatTable(headers As List(Of String), data As List(Of List(Of String))) As String
        If headers Is Nothing OrElse data Is Nothing Then
            Return String.Empty
        End If

        Dim colWidths As New List(Of Integer)()
        For c As Integer = 0 To headers.Count - 1
            Dim maxLen As Integer = headers(c).Length
            For Each row In data
                If c < row.Count Then
                    If row(c).Length > maxLen Then
                        maxLen = row(c).Length
                    End If
                End If
            Next
            ' Width is the longest of the header and that column's cells, plus two: header Id over
            ' cell INV-7 gives 7. Cells past the header count are ignored.
            colWidths.Add(maxLen + 2)
        Next

        Dim lines As New List(Of String)()

        Dim headerParts As New List(Of String)()
        For c As Integer = 0 To headers.Count - 1
            headerParts.Add(headers(c).PadRight(colWidths(c)))
        Next
        lines.Add(String.Join("|", headerParts))

        ' The divider is always 50 dashes, whatever the column widths add up to.
        Dim divider As String = New String("-"c, 50)
        lines.Add(divider)

        For Each row In data
            Dim rowParts As New List(Of String)()

            For c As Integer = 0 To headers.Count - 1
                Dim cellVal As String
                If c < row.Count Then
                    cellVal = row(c)
                Else
                    ' Short rows get blank cells so every line keeps all header columns.
                    cellVal = ""
                End If
                rowParts.Add(cellVal.PadRight(colWidths(c)))
            Next

            lines.Add(String.Join("|", rowParts))
        Next

        Return String.Join(Environment.NewLine, lines)
    End Function

    ' Wrapper for executing a static method by reflection
    Friend Function InvokeStatic(method As System.Reflection.MethodInfo, inputParam As Object) As Object
        ' Nothing as the target fits only Shared methods; an exception thrown inside arrives
        ' wrapped in a TargetInvocationException.
        Return method.Invoke(Nothing, New Object() {inputParam})
    End Function

    Public Function BuildFilePath(outputDirectory As String, modelName As String, fileExtension As String) As String
        If String.IsNullOrWhiteSpace(outputDirectory) OrElse String.IsNullOrWhiteSpace(modelName) Then
            Return String.Empty
        End If

        ' Dots become underscores so only the extension's dot remains, and leading dots on the
        ' extension are dropped: Acme.Q1 with .csv gives Acme_Q1.csv.
        Dim safeModelName = modelName.Replace(".", "_")
        Dim safeExt = fileExtension.TrimStart("."c)
        Dim fileName As String = $"{safeModelName}.{safeExt}"
        Return Path.Combine(outputDirectory, fileName)
    End Function

    Public Function WriteTextFile(filePath As String, fileContent As String) As Boolean
        If String.IsNullOrWhiteSpace(filePath) OrElse fileContent Is Nothing Then
            Return False
        End If

        Try
            ' An existing file is overwritten and an empty string writes an empty file; any
            ' exception is logged to the console and returned as False.
            File.WriteAllText(filePath, fileContent)
            Return True
        Catch e As Exception
            Console.WriteLine("Write fault: " & e.Message)
            Return False
        End Try
    End Function
End Module
End Namespace
