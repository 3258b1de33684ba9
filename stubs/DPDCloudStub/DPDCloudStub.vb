' Stand-in for the DPD cloud web service: it answers setOrder on this machine, with the message
' classes of src/DPDCloudService/Reference.vb, and writes the PDF label itself.
Imports WelbeNo.DPDCloudService
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization

Module DPDCloudStub
    Const CloudNamespace As String = "https://cloud.dpd.com/"
    Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Dim lastParcelNo As Long = 10000000000000

    ''' <summary>
    ''' Listens on the address of src/App.config, or on the one given as argument, until stopped.
    ''' </summary>
    Sub Main(args As String())
        Dim address As String = If(args.Length > 0, args(0), "http://localhost:8765/DPDCloudService/")
        Dim listener As New HttpListener
        listener.Prefixes.Add(If(address.EndsWith("/"), address, address & "/"))
        listener.Start()
        Console.WriteLine("DPD cloud stand-in listening on " & address)
        While True
            Dim context As HttpListenerContext = listener.GetContext()
            Dim answer As String
            If context.Request.HttpMethod = "POST" AndAlso
               context.Request.Headers("SOAPAction") = """" & CloudNamespace & "setOrder""" Then
                Dim body As New XmlDocument
                body.Load(context.Request.InputStream)
                Dim nodes As New XmlNamespaceManager(body.NameTable)
                nodes.AddNamespace("dpd", CloudNamespace)
                Dim requestNode As XmlNode = body.SelectSingleNode("//dpd:setOrder/dpd:setOrderRequest", nodes)
                Dim request = CType(Serializer(GetType(setOrderRequestType), "setOrderRequest").Deserialize(New XmlNodeReader(requestNode)), setOrderRequestType)
                Dim result As New StringWriter
                Serializer(GetType(setOrderResponseType), "setOrderResult").Serialize(result, SetOrder(request))
                Dim resultXml As New XmlDocument
                resultXml.LoadXml(result.ToString())
                answer = "<setOrderResponse xmlns=""" & CloudNamespace & """>" & resultXml.DocumentElement.OuterXml & "</setOrderResponse>"
            Else
                context.Response.StatusCode = 500
                answer = "<s:Fault><faultcode>s:Client</faultcode><faultstring>The stand-in serves only setOrder</faultstring></s:Fault>"
            End If
            Dim envelope As Byte() = Text.Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=""" & SoapNamespace & """><s:Body>" & answer & "</s:Body></s:Envelope>")
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(envelope, 0, envelope.Length)
            context.Response.Close()
        End While
    End Sub

    Function Serializer(type As Type, elementName As String) As XmlSerializer
        Return New XmlSerializer(type, New XmlRootAttribute(elementName) With {.Namespace = CloudNamespace})
    End Function

    ''' <summary>
    ''' Refuses an order that lacks a required value, else gives each parcel a number and a label.
    ''' </summary>
    Function SetOrder(request As setOrderRequestType) As setOrderResponseType
        Dim missing As New List(Of String)
        If request.PartnerCredentials Is Nothing OrElse String.IsNullOrEmpty(request.PartnerCredentials.Token) Then missing.Add("PartnerCredentials.Token")
        If request.UserCredentials Is Nothing OrElse String.IsNullOrEmpty(request.UserCredentials.Token) Then missing.Add("UserCredentials.Token")
        Dim orders As OrderDataType() = If(request.OrderDataList, New OrderDataType() {})
        For Each order In orders
            Dim address As AddressType = If(order.ShipAddress, New AddressType)
            For Each field In {"Name", "Street", "ZipCode", "City", "Country"}
                If String.IsNullOrEmpty(CallByName(address, field, CallType.Get)) Then missing.Add("ShipAddress." & field)
            Next
        Next
        Dim response As New setOrderResponseType
        If missing.Count > 0 Then
            response.ErrorDataList = {New ErrorDataType With {.ErrorMsgLong = "Missing value: " & String.Join(", ", missing)}}
            Return response
        End If
        response.LabelResponse = New LabelResponseType
        ' Parcel numbers here are a plain per-process counter raised from the fixed start in
        ' lastParcelNo, so the first order gets 10000000000001; they are not numbers issued by DPD
        ' and carry no check digit.
        response.LabelResponse.LabelDataList = orders.Select(Function(o) New LabelDataType With {.ParcelNo = Threading.Interlocked.Increment(lastParcelNo).ToString()}).ToArray()
        Dim pages As New List(Of String)
        For i = 0 To orders.Length - 1
            Dim address = orders(i).ShipAddress
            Dim parcel = If(orders(i).ParcelData, New ParcelDataType)
            pages.Add(LabelPage({"Parcel " & response.LabelResponse.LabelDataList(i).ParcelNo, parcel.ShipService.ToString(), address.Name,
                                 address.Street & " " & address.HouseNo, address.Country & "-" & address.ZipCode & " " & address.City, address.Phone,
                                 parcel.Reference1, parcel.Reference2, "Weight " & parcel.Weight.ToString(Globalization.CultureInfo.InvariantCulture)}))
        Next
        response.LabelResponse.LabelPDF = Convert.ToBase64String(Pdf(pages))
        Return response
    End Function

    ''' <summary>
    ''' The content stream of one label page: each line in Helvetica, top down.
    ''' </summary>
    Function LabelPage(lines As String()) As String
        Dim text As New Text.StringBuilder("BT /F1 11 Tf 14 TL 24 380 Td")
        For Each line In lines
            text.Append(" (" & If(line, "").Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
        Next
        Return text.Append(" ET").ToString()
    End Function

    ''' <summary>
    ''' A PDF with one A6 page per content stream and Helvetica in WinAnsi encoding, written in
    ''' code page 1252 so that one character is one byte and the cross-reference offsets hold.
    ''' </summary>
    Function Pdf(pages As List(Of String)) As Byte()
        Dim objects As New List(Of String) From {
            "<< /Type /Catalog /Pages 2 0 R >>",
            "<< /Type /Pages /Count " & pages.Count & " /Kids [" & String.Join(" ", Enumerable.Range(0, pages.Count).Select(Function(i) (4 + 2 * i) & " 0 R")) & "] >>",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"}
        For i = 0 To pages.Count - 1
            objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 298 420] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
            objects.Add("<< /Length " & pages(i).Length & " >>" & vbLf & "stream" & vbLf & pages(i) & vbLf & "endstream")
        Next
        Dim file As New Text.StringBuilder("%PDF-1.4" & vbLf)
        Dim offsets As New List(Of Integer)
        For i = 0 To objects.Count - 1
            offsets.Add(file.Length)
            file.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref As Integer = file.Length
        file.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each offset In offsets
            file.Append(offset.ToString("D10") & " 00000 n " & vbLf)
        Next
        file.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Return Text.Encoding.GetEncoding(1252).GetBytes(file.ToString())
    End Function
End Module
