' Reads a fixed-layout parcel file from the folder given on the command line, builds a one-parcel
' order request for the shipping cloud web service, and writes the outcome back into that folder.
' Main hands the folder to setOrder. setOrder reads DPD_Paketdaten.txt line by line and maps each
' line by its position onto credentials, order settings, the delivery address and parcel data. It
' logs every assigned value to DPD_Request.txt before calling the service. It then writes
' DPD_Paketnummer.txt, holding either the service's error text or the parcel number, and on
' success also DPD_PDF.pdf with the decoded label.
Imports WelbeNo.DPDCloudService
Imports System.IO

Module Program
    Sub Main(args As String())
        ' Started without an argument, this throws before anything is read.
        setOrder(args(0))
    End Sub

    ''' <summary>
    ''' Does the whole job in one pass: reading the input, building the request, calling the service
    ''' and writing the result. Input and output files all live in the folder named by path.
    ''' </summary>
    Private Sub setOrder(path As String)
        Dim mySetOrderRequest As New setOrderRequestType
        Dim myOrderData As New OrderDataType
        ' Left without a size here; it gets exactly one slot further down, once the single order
        ' is complete.
        Dim myOrderdataList() As OrderDataType

        '-----------------------------------------------------------------------
        Dim Lines As New List(Of String)
        ' Reads the input with the Windows-1252 code page, so umlauts in names and streets come
        ' through as single-byte characters rather than being read as UTF-8.
        Using sr As StreamReader = New StreamReader(path & "\DPD_Paketdaten.txt", System.Text.Encoding.GetEncoding(1252))
            ' Peek returns -1 only at end of stream, so blank lines are still added as empty
            ' entries and every later line keeps its index.
            While sr.Peek() >= 0
                Lines.Add(sr.ReadLine)
            End While
        End Using
        '-----------------------------------------------------------------------

        '***********  Absender  *************
        Dim InstanceName = Lines(0)                 'Name der Instanz (A001; A010 etc)

        '***********  Header  *************
        Dim YourInternalID As String = Lines(1)     'fortlaufende Nr
        ' Takes the same input line as YourInternalID and only adds a label prefix, so one value
        ' shows up both as the internal ID and in Reference1.
        Dim Reference1 As String = "Lieferschein: " & Lines(1)   'Lieferschein
        Dim Reference2 As String = "lfd Nr: " & Lines(2)   'lfd Nr
        Dim Field6 As String = "Lieferschein: " & Lines(3)   'Feld6
        '-----------------------------------------------------------------------

        '***********  Versandart  *************
        Dim Field7 As String = Lines(4)                   'Feld7
        ' Parses the value with the current culture and divides it by 100. For example, "250"
        ' becomes 2.5; non-numeric text throws a FormatException.
        Dim Weight As Double = Convert.ToDouble(Lines(5)) / 100 'Gewicht [gr]
        Dim Field9 As String = Lines(6)                              'LIBS
        Dim Field10 As String = Lines(7)                  'Artikel
        Dim Field11 As String = Lines(8)                   'Anzahl
        Dim Field12 As String = Lines(9)         'Feld12
        Dim Field13 As String = Lines(10)         'Feld13
        Dim Field14 As String = Lines(11)         'Feld14

        '***********  Lieferanschrift  *************
        Dim ShipName As String = Lines(12)          'Name
        Dim ShipStreet As String = Lines(13)              'Strasse
        Dim ShipCountry As String = Lines(14)   'Land
        Dim ShipZipCode As String = Lines(15)        'PLZ
        Dim ShipCity As String = Lines(16)            'Ort
        Dim ShipTelefonNr As String = Lines(17)     'Telefon
        Dim Field18 As String = Lines(18)                'Feld18
        ' These two lines must hold whole numbers, otherwise Convert.ToInt64 throws and nothing is
        ' sent.
        Dim SendeTag As Int64 = Convert.ToInt64(Lines(19))
        Dim SendeMonat As Int64 = Convert.ToInt64(Lines(20))


        Dim Field22 As String = Lines(21)                 'Feld22
        Dim Field23 As String = Lines(22)                 'Feld23
        Dim Field24 As String = Lines(23)                 'Feld24
        Dim Field25 As String = Lines(24)                 'Feld25
        Dim Field26 As String = Lines(25)                 'Feld26
        Dim Field27 As String = Lines(26)                 'Feld27
        Dim Field28 As String = Lines(27)                 'Feld28
        Dim Field29 As String = Lines(28)                 'Feld29

        '***********  Tokendaten  *************
        Dim AppName As String = Lines(29)           'App Name
        Dim AppToken As String = Lines(30)          'App Token
        Dim UserCloudID As String = Lines(31)       'DPDCloudAccount
        Dim UserToken As String = Lines(32)         'DPD User Token

        Dim ShipHouseNo As String = Lines(33)
        Dim ShipDate As String = Lines(34)
        ' Collects a readable trace of every request value. It starts as Nothing, which the &
        ' operator treats as an empty string.
        Dim strFehler As String
        Dim ShipService As String = Lines(35)

        mySetOrderRequest.Version = 100
        strFehler &= ("mySetOrderRequest.Version = 100" & vbNewLine)
        mySetOrderRequest.Language = "de_DE"
        strFehler &= ("mySetOrderRequest.Language = de_DE" & vbNewLine)

        mySetOrderRequest.PartnerCredentials = New PartnerCredentialType
        strFehler &= ("mySetOrderRequest.PartnerCredentials = New DPDCloudService.PartnerCredentialType" & vbNewLine)
        mySetOrderRequest.PartnerCredentials.Name = AppName
        strFehler &= ("mySetOrderRequest.PartnerCredentials.Name = " & AppName & vbNewLine)
        mySetOrderRequest.PartnerCredentials.Token = AppToken
        ' The token itself is kept out of the trace; only *** is written in its place.
        strFehler &= ("mySetOrderRequest.PartnerCredentials.Token = ***" & vbNewLine)

        mySetOrderRequest.UserCredentials = New UserCredentialType
        ' The ID is parsed as a 64-bit number first, but CInt then requires it to fit in Int32; a
        ' larger value throws an OverflowException.
        mySetOrderRequest.UserCredentials.cloudUserID = CInt(Convert.ToInt64(UserCloudID))
        strFehler &= ("mySetOrderRequest.UserCredentials.cloudUserID = " & Convert.ToInt64(UserCloudID) & vbNewLine)
        mySetOrderRequest.UserCredentials.Token = UserToken
        strFehler &= ("mySetOrderRequest.UserCredentials.Token = ***" & vbNewLine)

        mySetOrderRequest.OrderAction = DPDCloudService.OrderActionType.startOrder

        mySetOrderRequest.OrderSettings = New OrderSettingsType
        With mySetOrderRequest.OrderSettings
            .LabelSize = DPDCloudService.LabelSizeType.PDF_A6
            strFehler &= ("mySetOrderRequest.OrderSettings.LabelSize = DPDCloudService.LabelSizeType.PDF_A6 " & vbNewLine)
            .LabelStartPosition = DPDCloudService.LabelStartPositionType.UpperLeft
            strFehler &= ("mySetOrderRequest.OrderSettings.LabelStartPosition = DPDCloudService.LabelStartPositionType.UpperLeft " & vbNewLine)
            ' Convert.ToDateTime parses with the current culture, so the date text in the file has
            ' to match this machine's date format.
            .ShipDate = Convert.ToDateTime(ShipDate)
            strFehler &= ("mySetOrderRequest.OrderSettings.ShipDate = " & Convert.ToDateTime(ShipDate) & vbNewLine)
        End With

        myOrderData.ShipAddress = New AddressType
        With myOrderData.ShipAddress
            ' Blank address parts are set to empty strings rather than left unset; only name,
            ' street, house number, zip code, city, country and phone come from the file.
            .Company = ""
            strFehler &= ("myOrderData.ShipAddress.Company = " & vbNewLine)
            .Gender = ""
            strFehler &= ("myOrderData.ShipAddress.Gender = " & vbNewLine)
            .Salutation = ""
            strFehler &= ("myOrderData.ShipAddress.Salutation = " & vbNewLine)
            .FirstName = ""
            strFehler &= ("myOrderData.ShipAddress.FirstName = " & vbNewLine)
            .LastName = ""
            strFehler &= ("myOrderData.ShipAddress.LastName = " & vbNewLine)
            .Name = ShipName
            strFehler &= ("myOrderData.ShipAddress.Name = " & ShipName & vbNewLine)
            .Street = ShipStreet
            strFehler &= ("myOrderData.ShipAddress.Street = " & ShipStreet & vbNewLine)
            .HouseNo = ShipHouseNo
            strFehler &= ("myOrderData.ShipAddress.HouseNo = " & ShipHouseNo & vbNewLine)
            .ZipCode = ShipZipCode
            strFehler &= ("myOrderData.ShipAddress.ZipCode = " & ShipZipCode & vbNewLine)
            .City = ShipCity
            strFehler &= ("myOrderData.ShipAddress.City = " & ShipCity & vbNewLine)
            .Country = ShipCountry
            strFehler &= ("myOrderData.ShipAddress.Country = " & ShipCountry & vbNewLine)
            .State = ""
            strFehler &= ("myOrderData.ShipAddress.State = " & vbNewLine)
            .Phone = ShipTelefonNr
            strFehler &= ("myOrderData.ShipAddress.Phone = " & ShipTelefonNr & vbNewLine)
            .Mail = ""
            strFehler &= ("myOrderData.ShipAddress.Mail = " & vbNewLine)
        End With

        myOrderData.ParcelData = New ParcelDataType
        With myOrderData.ParcelData
            .YourInternalID = YourInternalID
            strFehler &= ("myOrderData.ParcelData.YourInternalID = " & YourInternalID & vbNewLine)
            .Content = "Waren"
            strFehler &= ("myOrderData.ParcelData.Content = Waren" & vbNewLine)

            .Weight = Weight
            strFehler &= ("myOrderData.ParcelData.Weight = " & Weight & vbNewLine)
            .Reference1 = Reference1
            strFehler &= ("myOrderData.ParcelData.Reference1 = " & Reference1 & vbNewLine)
            .Reference2 = Reference2
            strFehler &= ("myOrderData.ParcelData.Reference2 = " & Reference2 & vbNewLine)
            .ShipService = New ShipServiceType
            strFehler &= ("myOrderData.ParcelData.ShipService = New DPDCloudService.ShipServiceType" & vbNewLine)
            ' Only these four exact texts choose an express service. Any other value, including an
            ' empty line, falls through to Classic. For example, "Express_12" selects Express_12,
            ' while "Express_9" gives Classic.
            Select Case ShipService
                Case "Express_830"
                    .ShipService = ShipServiceType.Express_830
                Case "Express_10"
                    .ShipService = ShipServiceType.Express_10
                Case "Express_12"
                    .ShipService = ShipServiceType.Express_12
                Case "Express_18"
                    .ShipService = ShipServiceType.Express_18
                Case Else
                    .ShipService = ShipServiceType.Classic
            End Select
            strFehler &= ("myOrderData.ParcelData.ShipService = DPDCloudService.ShipServiceType." & .ShipService.ToString() & vbNewLine)

        End With
        ' Overwrites any earlier request trace. It is written before the service call, so the
        ' trace is there even if the call fails.
        IO.File.WriteAllText(path & "\DPD_Request.txt", strFehler)


        ' ReDim with upper bound 0 creates a one-element array, so each run sends exactly one
        ' parcel.
        ReDim Preserve myOrderdataList(0)
        myOrderdataList(0) = myOrderData


        mySetOrderRequest.OrderDataList = myOrderdataList


        'hier wird der Webservice aufgerufen
        Dim myDPD As New DPDCloudService.DPDCloudService_v1SoapClient()
        Dim mySetOrderResponse As setOrderResponseType

        ' A synchronous SOAP call. Exceptions raised here, such as network or fault errors, are
        ' not caught and end the program.
        mySetOrderResponse = myDPD.setOrder(mySetOrderRequest)

        Dim objAnzFehler As Object
        Dim objPaketnr As Object
        Try
            ' If ErrorDataList is missing or empty, this line throws. Control then goes to the
            ' Catch block while objAnzFehler is still Nothing.
            objAnzFehler = mySetOrderResponse.ErrorDataList(0).ErrorMsgLong()
            ' Both outcomes go to the same DPD_Paketnummer.txt, so whoever reads it sees either
            ' error text or a parcel number.
            If Len(objAnzFehler) > 0 Then
                IO.File.WriteAllText(path & "\DPD_Paketnummer.txt", CStr(objAnzFehler))
            Else
                ' Only the first label entry is read, which matches the single parcel placed in
                ' the order list.
                objPaketnr = mySetOrderResponse.LabelResponse.LabelDataList(0).ParcelNo
                IO.File.WriteAllText(path & "\DPD_Paketnummer.txt", CStr(objPaketnr))
                Dim objB64 = mySetOrderResponse.LabelResponse.LabelPDF
                ' The label arrives as Base64 text and is decoded to raw bytes before being
                ' written out as a PDF file.
                Dim nachherBytes As Byte() = Convert.FromBase64String(objB64)
                IO.File.WriteAllBytes(path & "\DPD_PDF.pdf", nachherBytes)
            End If

        Catch ex As Exception
            ' When the failure came from a missing error list, Len(Nothing) is 0, so this branch
            ' treats the reply as a success and writes the parcel number and label. A second
            ' exception here is not caught.
            If Len(objAnzFehler) > 0 Then
                IO.File.WriteAllText(path & "\DPD_Paketnummer.txt", CStr(objAnzFehler))
            Else
                objPaketnr = mySetOrderResponse.LabelResponse.LabelDataList(0).ParcelNo
                IO.File.WriteAllText(path & "\DPD_Paketnummer.txt", CStr(objPaketnr))
                Dim objB64 = mySetOrderResponse.LabelResponse.LabelPDF
                Dim nachherBytes As Byte() = Convert.FromBase64String(objB64)
                IO.File.WriteAllBytes(path & "\DPD_PDF.pdf", nachherBytes)
            End If
        End Try

    End Sub

End Module
