' Checks invoice records and reports the outcome as an OperationResult: ValidateInvoice runs the
' name check from CreateFieldResult and then the amount check from ValidateAmount.
' FindDuplicateInvoiceIds scans a batch for repeated ids, NormalizeText flattens free text onto
' one line, and TransformBytes passes bytes through a crypto transform. Invoice and Payment hold
' the data these checks read.
Imports System.IO
Imports System.Security.Cryptography

Namespace Billing.DunningDeskApplication
Public Module InvoiceValidator

    ''' <summary>
    ''' Name is checked before amount, and the first result whose Succeeded is false is returned as
    ''' is, so a caller sees one failing field at a time.
    ''' </summary>
    Public Function ValidateInvoice(record As Invoice) As DunningDeskForm.OperationResult
        Dim result As New DunningDeskForm.OperationResult()
        result.Succeeded = True

        Dim nameResult = CreateFieldResult(record.ClientName, NameOf(record.ClientName))
        If Not nameResult.Succeeded Then Return nameResult

        Dim amountResult = ValidateAmount(record.Amount)
        If Not amountResult.Succeeded Then Return amountResult

        Return result
    End Function

    ''' <summary>
    ''' HashSet.Add returns False for an id already seen, and the Contains check lists each repeated
    ''' id once, in order of its second appearance: ids A, B, A, A yield just A.
    ''' </summary>
    Function FindDuplicateInvoiceIds(batch As List(Of Invoice)) As List(Of String)

        Dim errors As New List(Of String)
        Dim seen As New HashSet(Of String)

        For Each record In batch
            If Not seen.Add(record.InvoiceId) Then
                If Not errors.Contains(record.InvoiceId) Then
                    errors.Add(record.InvoiceId)
                End If
            End If
        Next

        Return errors
    End Function

    Public Function CreateFieldResult(v As String, fieldName As String) As DunningDeskForm.OperationResult
        Dim result As New DunningDeskForm.OperationResult()
        result.Subject = fieldName
        If String.IsNullOrWhiteSpace(v) Then result.Succeeded = False : result.Message = "Field cannot be empty."
        Return result
    End Function

    Public Function ValidateAmount(v As Decimal) As DunningDeskForm.OperationResult
        Dim result As New DunningDeskForm.OperationResult()
        result.Subject = "MonetaryValue"
        ' Zero passes this test; the upper bound is inclusive, so 1000000 passes and 1000000.01
        ' fails.
        If v < 0D Then
            result.Succeeded = False
            result.Message = "Amount must be positive."
        ElseIf v > 1000000 Then
            result.Succeeded = False
            result.Message = "Amount exceeds maximum limit."
        End If
        Return result
    End Function

    ' Wraps an ICryptoTransform in a CryptoStream and returns the result as bytes
    Friend Function TransformBytes(input As Byte(), transform As System.Security.Cryptography.ICryptoTransform) As Byte()
        Using stream As New MemoryStream()
            Using crypto As New System.Security.Cryptography.CryptoStream(stream, transform, System.Security.Cryptography.CryptoStreamMode.Write)
                crypto.Write(input, 0, input.Length)
                ' FlushFinalBlock writes the transform's last block before the buffer is read, so
                ' ToArray gets every output byte.
                crypto.FlushFinalBlock()
                Return stream.ToArray()
            End Using
        End Using
    End Function


    Function NormalizeText(s As String) As String
        If String.IsNullOrWhiteSpace(s) Then Return String.Empty
        Dim trimmed As String = s.Trim()
        ' CrLf is replaced before lone Cr and Lf, so a Windows line break becomes one space, not
        ' two.
        trimmed = trimmed.Replace(vbCrLf, " ")
        trimmed = trimmed.Replace(vbCr, " ")
        trimmed = trimmed.Replace(vbLf, " ")
        Return trimmed
    End Function

End Module

''' <summary>
''' String properties start empty, so a new Invoice fails the ClientName check until a name is set.
''' </summary>
Public Class Invoice

    Public Property InvoiceId As String = String.Empty
    Public Property ClientName As String = String.Empty
    Public Property IssueDate As DateTime
    Public Property DueDate As DateTime
    Public Property Amount As Decimal
    Public Property Status As String = "Unpaid"
    Public Property DaysOverdue As Integer
    Public Property Notes As String = String.Empty
    Public Property LastContactDate As DateTime
    Public Property ReminderCount As Integer = 0
End Class

Public Class Payment

    Public Property PayerName As String = String.Empty
    Public Property InvoiceReference As String = String.Empty
    Public Property PaidAmount As Decimal
    Public Property PaymentDate As DateTime
    Public Property MatchStatus As String = "Unmatched"
End Class

End Namespace
