' Stand-in for the ERP web service, which can't be had here. It answers GetArticleInformation and
' GetDiscountGroups as SOAP 1.1 on the URL of its first argument, from erp.xml beside it.
Imports System.Net

Module ErpService

    ReadOnly erp As XNamespace = "ANETArtInfo.WebApp.ErpService"

    Sub Main(ByVal args() As String)
        Dim data = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "erp.xml"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(args(0))
        listener.Start()
        Console.WriteLine("ERP stand-in listening on " & args(0))
        Do
            Dim context = listener.GetContext()
            Dim request = XElement.Load(context.Request.InputStream).Descendants().First(Function(e) e.Name.Namespace = erp)
            Dim operation = request.Name.LocalName
            Dim key = request.Elements().First().Value
            Dim result As New XElement(erp + (operation & "Result"))
            If operation = "GetArticleInformation" Then
                Dim found = data.Elements(erp + "Item").Where(Function(i) i.Element(erp + "ItemCode").Value = key).ToList()
                If found.Count = 0 Then
                    result.Add(New XElement(erp + "ErrorCode", 1), New XElement(erp + "ErrorMessage", "No article with code " & key))
                Else
                    result.Add(New XElement(erp + "Items", New XElement(erp + "Item", found)))
                End If
            Else
                Dim found = data.Elements(erp + "Discount").Where(Function(d) d.Element(erp + "CodeBrand").Value = key).ToList()
                result.Add(New XElement(erp + "Discounts", If(found.Count = 0, Nothing, New XElement(erp + "Discount", found))))
            End If
            context.Response.ContentType = "text/xml; charset=utf-8"
            Dim reply = <soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">
                            <soap:Body><%= New XElement(erp + (operation & "Response"), result) %></soap:Body>
                        </soap:Envelope>
            reply.Save(context.Response.OutputStream)
            context.Response.Close()
        Loop
    End Sub
End Module
