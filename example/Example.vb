' Plays the COM host's part: arguments are the ERP service URL, an article code and a brand code.
Imports garriLin.ro.calravel.dvsews

Module Example

    <STAThread>
    Sub Main(ByVal args() As String)
        ' The proxy's Url comes from the first argument and is set before any call, so both
        ' requests below go to that endpoint.
        Dim service As New ErpService() With {.Url = args(0)}
        Dim articles = service.GetArticleInformation(args(1))
        ' A null Items is taken as the service's error reply, and ErrorCode and ErrorMessage are
        ' printed only in that case.
        If articles.Items Is Nothing Then
            Console.WriteLine("Error " & articles.ErrorCode & ": " & articles.ErrorMessage)
        Else
            For Each item In articles.Items.Item
                Console.WriteLine("Item " & item.ItemCode & " " & item.ItemDescription & " " & item.CodeBrand & " " & item.DiscountCode & " " & item.Price)
            Next
        End If
        Dim groups = service.GetDiscountGroups(args(2)).Discounts
        ' Both levels are checked because a brand with no groups comes back with Discounts present
        ' but its Discount array null.
        If groups IsNot Nothing AndAlso groups.Discount IsNot Nothing Then
            For Each group In groups.Discount
                ' DiscountProcSpecified tells a sent zero from an absent percentage: a 0 with the
                ' flag set prints " 0%", while an unset flag prints nothing.
                Console.WriteLine("Discount " & group.DiscountCode & " " & group.DiscountType & " " & group.DiscountDescription & " " & group.CodeBrand & If(group.DiscountProcSpecified, " " & group.DiscountProc & "%", ""))
            Next
        End If
        Dim form As New garriLin.Interop.HelloWorldForm()
        AddHandler form.SampleEvent, Sub(sampleEventText) Console.WriteLine("SampleEvent: " & sampleEventText)
        ' Run blocks until the form closes, and the handler attached above prints the text each
        ' time the form raises SampleEvent.
        System.Windows.Forms.Application.Run(form)
    End Sub
End Module
