Namespace Cylaza.Mediware.CAS.Domain
    Public Class MedProductionBLL
        ''' <summary>
        ''' The items that make up the outlet's kit, as Medicine and QTY, their quantity per kit times qty;
        ''' a non-empty subItem narrows them to that item. The last argument is not used.
        ''' </summary>
        Public Function GetSubItemsForKit(ByVal kitCode As String, ByVal outletCode As String, ByVal qty As Double,
                                          ByVal subItem As String, ByVal reserved As String) As DataTable
            Return Fill("SELECT i.itc_desc AS ""Medicine"", k.itn_qty * @p2 AS ""QTY""" &
                        " FROM cssd_kit_item k JOIN item i ON i.it_code = k.item_code" &
                        " WHERE k.kit_code = @p0 AND k.outlet_code = @p1 AND (@p3 = '' OR k.item_code = @p3)" &
                        " ORDER BY i.itc_desc", kitCode, outletCode, qty, subItem)
        End Function
    End Class
End Namespace
