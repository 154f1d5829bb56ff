Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' An issue or return document, as the Issue/Receipt page saves it.
    ''' </summary>
    Public Class LLissueReceiptDto
        Public Property SerialNo As Integer
        Public Property MhCode As String
        Public Property UserCode As String
        Public Property ReferenceDate As Date
        ''' <summary>I for an issue, R for a return.</summary>
        Public Property TransType As Char
        ''' <summary>D, N, T or O: a department, nursing station, theatre or other outlet.</summary>
        Public Property IsDeptOrOutlet As String
        Public Property DepartmentCode As String
        Public Property OutletCode As String
        Public Property HKemployee As String
        Public Property Remarks As String
        Public Property ItemList As List(Of LLissueReceiptITEMdto)
    End Class

    ''' <summary>
    ''' One item line of an issue or return document.
    ''' </summary>
    Public Class LLissueReceiptITEMdto
        Public Property ItemSerialNo As Integer
        Public Property ItemListOrderSerial As Integer
        Public Property MhCode As String
        Public Property ItemCode As String
        Public Property IssuedQty As Integer
        Public Property ReceivedQty As Integer
        Public Property ItemRemarks As String
        Public Property DamageMark As String
    End Class

End Namespace
