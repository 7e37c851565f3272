' Turns requests that arrive as UTF-8 byte arrays into UnityObjects data-object calls. Each
' outcome is reported as a string array whose element 0 is "ok" or "error" and whose element 1
' carries a reference, message or price. ObjectWrite imports an XML document and posts it.
' ObjectRemove first checks the database with direct SQL and only then deletes by internal
' reference, and ObjectGetStockPrice unpacks a delimited string into a price lookup. Write and
' remove both map their numeric type code to a DataObjectType through GetUnityObjects, and most
' caught failures are also appended by Log_ObjectSave to a size-capped text file beside the
' application.
Imports System.Xml
Imports UnityObjects
Imports System.Text
Imports System.Xml.Serialization
Imports System.IO

''' <summary>
''' The class implements IDisposable only through the standard pattern at the end, and the dispose
''' methods release nothing; they just record that disposal happened.
''' </summary>
Public Class ObjectClass : Implements IDisposable

    ''' <summary>
    ''' Set by Dispose(Boolean) so that a later call finds the instance already marked disposed.
    ''' </summary>
    Private disposedValue As Boolean
    Private SyncLockObjet As New Object  'Senkronizasyon için nesne
    Private GetUnityObjectsList As List(Of DataObjectType)

    ''' <summary>
    ''' Posts one record: arg2 is the type code handed to GetUnityObjects and xmlData is UTF-8 XML
    ''' text. On success element 1 holds the new record's internal reference in pipe-delimited form;
    ''' on failure it holds database, validation or exception text.
    ''' </summary>
    Public Function ObjectWrite(ByVal arg2 As String, ByVal xmlData As Byte()) As String()
        Log_Object("ObjectWrite ")
        ' SonucX(2) declares three slots, indexes 0 to 2, and this method fills only 0 (status)
        ' and 1 (detail).
        Dim SonucX(2) As String  'Gönderilecek sonuclar dizisi
        Try

            Dim strXml As String = Encoding.UTF8.GetString(xmlData)
            Log_ObjSet_DataStr(arg2, strXml)

            Dim XmlDoc As New XmlDocument
            ' LoadXml throws on malformed text, which sends control to the Catch before any data
            ' object is created. The document is parsed only to learn its root element name.
            XmlDoc.LoadXml(strXml)
            Dim dataname As String = XmlDoc.DocumentElement.Name

            ' An unrecognised type code does not fail here, because GetUnityObjects falls back to
            ' doMaterial.
            Dim data As Data = lg.NewDataObject(GetUnityObjects(arg2))
            ' The root element name read above is passed together with the XML text. Trim strips
            ' surrounding spaces before the import.
            data.ImportFromXmlStr(dataname, Trim(strXml))
            ' When Post fails, ErrorCode is checked first and the validation list only when
            ' ErrorCode is zero. If both are empty the result is "error" with an empty detail
            ' string.
            If Not data.Post Then
                SonucX(0) = "error" : SonucX(1) = ""
                If data.ErrorCode <> 0 Then
                    SonucX(0) = "error" : SonucX(1) = "DBError(" & data.ErrorCode.ToString & ")-" & data.ErrorDesc & data.DBErrorDesc
                    Log_ObjectSave("ObjectWrite: DBError(" & data.ErrorCode.ToString & ")-" & data.ErrorDesc & data.DBErrorDesc)
                Else
                    If data.ValidateErrors.Count > 0 Then
                        For i As Integer = 0 To data.ValidateErrors.Count - 1
                            SonucX(0) = "error"
                            ' Each validation error is appended with &=. SonucX(1) starts
                            ' empty, so the first entry has no leading text.
                            SonucX(1) &= "(" & data.ValidateErrors.Item(i).ID.ToString & ") - " & data.ValidateErrors.Item(i).Error
                            Log_ObjectSave("ObjectWrite: ValidateErrors(" & data.ValidateErrors.Item(i).ID.ToString & ") - " & data.ValidateErrors.Item(i).Error)
                        Next
                    End If
                End If
            Else  'Logo'ya fiş kaydedildi ise
                ' INTERNAL_REFERENCE is read only after a successful Post; for example, a
                ' reference of 1234 is returned as "|logicalref|1234|".
                Dim kayitref As String = data.DataFields.FieldByName("INTERNAL_REFERENCE").Value
                SonucX(0) = "ok"
                SonucX(1) = "|logicalref|" & kayitref & "|"
            End If

        Catch
            ' Exceptions, including malformed XML, end here and are returned as text rather than
            ' rethrown. The detail joins Err.Description and lg.GetLastErrorString with a line
            ' break.
            SonucX(0) = "error" : SonucX(1) = Err.Description & vbCrLf & lg.GetLastErrorString
            Log_ObjectSave("ObjectWrite: TryCatchError" & Err.Description & vbCrLf & lg.GetLastErrorString)
        End Try

        Return SonucX

    End Function


    ''' <summary>
    ''' Deletes one record. xmlData holds the record's internal reference as UTF-8 text, not XML.
    ''' Two Try blocks run in order: a guard that refuses deletion when shipped serial/lot lines
    ''' exist, then the Delete itself, and a guard that fails or throws returns before Delete is
    ''' reached.
    ''' </summary>
    Public Function ObjectRemove(ByVal arg2 As String, ByVal xmlData As Byte()) As String()
        Log_Object("ObjectRemove ")
        Dim SonucX(2) As String
        Dim IntRef As String = Encoding.UTF8.GetString(xmlData)
        Try
            ' Company and period numbers come from the Lobject section of ServerControl.ini and
            ' are used only to build the table prefix.
            Dim strOBJFIRMA As String = ReadINI("Lobject", "ObjFirma", ApplicationPath() & "\ServerControl.ini")
            Dim strOBJDONEM As String = ReadINI("Lobject", "ObjDonem", ApplicationPath() & "\ServerControl.ini")
            ' These assignments convert the INI strings to Integer implicitly, so a missing or
            ' non-numeric value throws and is answered by the ObjectRemove2 error below.
            Dim iFirma As Integer = strOBJFIRMA
            Dim iyil As Integer = strOBJDONEM
            ' Pads the numbers into the table prefix: company 5 and period 1 give "LG_005_01", so
            ' the queries address LG_005_01_SLTRANS.
            Dim strFirmaYil As String = "LG_" & iFirma.ToString("000") & "_" & iyil.ToString("00")
            Dim CountFisteSeriVar As Integer = 0
            Dim TransInsRef As String = ""

            Dim Query1 As Query
            Query1 = lg.NewQuery()
            ' Finds the document's SLTRANS lines by STFICHEREF; single quotes in the reference are
            ' doubled so they stay inside the SQL literal.
            Query1.Statement = "SELECT LOGICALREF FROM " & strFirmaYil & "_SLTRANS WHERE STFICHEREF='" & IntRef.Replace("'", "''") & "'"
            ' If OpenDirect returns False, TransInsRef stays empty, so the shipped check is
            ' skipped and the guard lets the delete proceed.
            If Query1.OpenDirect Then
                Dim kayitVar As Boolean = Query1.First
                ' TransInsRef collects every row's LOGICALREF as a quoted list. It stays empty when
                ' the document has no SLTRANS rows, and then the shipped check is skipped.
                Do While kayitVar
                    ' For LOGICALREF values 10 and 11 this builds "'10','11'", ready for the IN
                    ' clause below.
                    TransInsRef &= If(TransInsRef = "", "", ",") & "'" & Query1.QueryFields.Item(0).Value.ToString & "'"
                    kayitVar = Query1.Next
                Loop
                Query1.Close()
            End If
            If TransInsRef <> "" Then
                ' TransInsRef was read from the database, not from the caller. Any row whose
                ' INSLTRANSREF points at one of them marks the document as having shipped serial/lot stock.
                Query1.Statement = "SELECT LOGICALREF FROM " & strFirmaYil & "_SLTRANS WHERE INSLTRANSREF IN (" & TransInsRef & ")"
                If Query1.OpenDirect Then
                    Dim seriKayitVar As Boolean = Query1.First
                    Do While seriKayitVar
                        ' Any returned row sets the flag to 1. The loop still walks the remaining
                        ' rows, but they do not change the outcome.
                        CountFisteSeriVar = 1
                        seriKayitVar = Query1.Next
                    Loop
                    Query1.Close()
                End If
            End If
            ' Returning here keeps the record in place and skips the second Try entirely.
            If CountFisteSeriVar = 1 Then
                SonucX(0) = "error"
                SonucX(1) = "Fişte Sevk Edilmiş Seri/Lot ve Stok Yeri Bilgisi Olan Malzemeler var."
                Log_ObjectSave("ObjectRemove1: Fişte Sevk Edilmiş Seri/Lot ve Stok Yeri Bilgisi Olan Malzemeler var.")
                Return SonucX
            End If

        Catch
            ' Reached when the INI values do not convert or a query throws. The method returns so
            ' that no deletion happens when the check could not complete.
            SonucX(0) = "error"
            SonucX(1) = "ObjectRemove2: " & vbCrLf & Err.Description
            Log_ObjectSave("ObjectRemove2: " & Err.Description)
            Return SonucX
        End Try

        Try
            ' The same IntRef text used in the SQL checks is passed to Delete.
            Dim data As Data = lg.NewDataObject(GetUnityObjects(arg2))
            If Not data.Delete(IntRef) Then
                ' Same error precedence as ObjectWrite: ErrorCode text first, validation errors
                ' otherwise. Unlike ObjectWrite, these failures are returned without a
                ' Log_ObjectSave call.
                SonucX(0) = "error" : SonucX(1) = ""
                If data.ErrorCode <> 0 Then
                    SonucX(0) = "error" : SonucX(1) = "DBError(" & data.ErrorCode.ToString & ")-" & data.ErrorDesc & data.DBErrorDesc
                Else
                    If data.ValidateErrors.Count > 0 Then
                        For i As Integer = 0 To data.ValidateErrors.Count - 1
                            SonucX(0) = "error"
                            SonucX(1) &= "(" & data.ValidateErrors.Item(i).ID.ToString & ") - " & data.ValidateErrors.Item(i).Error
                        Next
                    End If
                End If
            Else  'ok ise
                SonucX(0) = "ok"
                ' On success the detail keeps the pipe layout with empty fields instead of
                ' carrying a reference.
                SonucX(1) = "|||"
            End If
        Catch
            SonucX(0) = "error" : SonucX(1) = "ObjectRemove3: " & Err.Description & vbCrLf & lg.GetLastErrorString
            Log_ObjectSave("ObjectRemove3: " & Err.Description & vbCrLf & lg.GetLastErrorString)
        End Try
        Return SonucX
    End Function

    ''' <summary>
    ''' Looks up a price. byteData is UTF-8 text with fields separated by "&lt;#&gt;". Element 0 is
    ''' not read; elements 1 to 7 are price type, material reference, date, warehouse, quantity,
    ''' unit reference and workplace. On any failure the result is "error" with detail "0".
    ''' </summary>
    Public Function ObjectGetStockPrice(ByVal byteData() As Byte) As String()

        Dim SonucX(2) As String  'Gönderilecek sonuclar dizisi
        Try
            Dim gelenveri As String = Encoding.UTF8.GetString(byteData)
            Dim itemTransDate As Long
            ' itemTransTime is handed to lg.PackTime below together with 23, 59, 59, the time its
            ' comment names.
            Dim itemTransTime As Long = 389757696 '23:59:59
            Dim fiyattipi As String = ""
            Dim logomalzemeref As String = ""
            Dim tarih As Date
            Dim ambar As String = ""
            Dim miktar As String = ""
            Dim birimref As String = ""
            Dim isyeri As String = ""


            ' The text is split again for each field. Fewer than eight fields makes an index fail,
            ' which the Catch reports as "error" and "0"; for "x<#>2<#>150<#>…", element 1 is "2"
            ' (price type) and element 2 is "150" (material reference).
            fiyattipi = Split(gelenveri, "<#>")(1)
            logomalzemeref = Split(gelenveri, "<#>")(2)
            ' Assigning the string to a Date converts it with the current culture's date rules,
            ' and unparsable text throws into the Catch.
            tarih = Split(gelenveri, "<#>")(3)
            ambar = Split(gelenveri, "<#>")(4)
            miktar = Split(gelenveri, "<#>")(5)
            birimref = Split(gelenveri, "<#>")(6)
            isyeri = Split(gelenveri, "<#>")(7)

            ' Only day, month and year of tarih are packed, so any time in the input is ignored in
            ' favour of the fixed end-of-day time.
            lg.PackDate(tarih.Day, tarih.Month, tarih.Year, itemTransDate)
            lg.PackTime(23, 59, 59, itemTransTime)

            ' CInt, CDbl and CShort throw on non-numeric text, and CShort also throws when isyeri
            ' is above 32767; each case ends in the Catch with "error" and "0".
            Dim iProductPrice As String = lg.GetStockPrice(CInt(logomalzemeref), 0, itemTransDate, itemTransTime, CInt(ambar), CInt(fiyattipi), CDbl(miktar), CInt(birimref), CShort(isyeri), "", "", False)
            ' An empty price string is reported the same way as an exception, so callers see "0"
            ' in both cases.
            If iProductPrice = "" Then
                SonucX(0) = "error" : SonucX(1) = "0"
            Else
                SonucX(0) = "ok" : SonucX(1) = iProductPrice
            End If
        Catch
            SonucX(0) = "error" : SonucX(1) = "0"
            Log_ObjectSave("GetStockPrice: " & Err.Description & vbCrLf & lg.GetLastErrorString)
        End Try
        Return SonucX
    End Function

    ''' <summary>
    ''' Logo nesne kodu 
    ''' </summary>
    Public Function GetUnityObjects(ByVal arg2 As String) As UnityObjects.DataObjectType

        ' Codes are matched by exact string equality, so "03" or " 3" do not match "3" and fall to
        ' the final Else. Codes "0" to "140" each select one member; for example, "3" gives
        ' doSalesOrderSlip.
        If arg2 = "0" Then
            Return DataObjectType.doMaterial
        ElseIf arg2 = "1" Then
            Return DataObjectType.doMaterialSlip
        ElseIf arg2 = "2" Then
            Return DataObjectType.doPurchService
        ElseIf arg2 = "3" Then
            Return DataObjectType.doSalesOrderSlip
        ElseIf arg2 = "4" Then
            Return DataObjectType.doPurchOrderSlip
        ElseIf arg2 = "5" Then
            Return DataObjectType.doPurchDisc
        ElseIf arg2 = "6" Then
            Return DataObjectType.doPurchExpn
        ElseIf arg2 = "7" Then
            Return DataObjectType.doSalesDisc
        ElseIf arg2 = "8" Then
            Return DataObjectType.doSalesExpn
        ElseIf arg2 = "9" Then
            Return DataObjectType.doPurchProm
        ElseIf arg2 = "10" Then
            Return DataObjectType.doSalesProm
        ElseIf arg2 = "11" Then
            Return DataObjectType.doPurchPriceItem
        ElseIf arg2 = "12" Then
            Return DataObjectType.doPurchPriceService
        ElseIf arg2 = "13" Then
            Return DataObjectType.doSalesPriceItem
        ElseIf arg2 = "14" Then
            Return DataObjectType.doSalesPriceService
        ElseIf arg2 = "15" Then
            Return DataObjectType.doSalesmanCl
        ElseIf arg2 = "16" Then
            Return DataObjectType.doPurchDispatch
        ElseIf arg2 = "17" Then
            Return DataObjectType.doSalesDispatch
        ElseIf arg2 = "18" Then
            Return DataObjectType.doPurchInvoice
        ElseIf arg2 = "19" Then
            Return DataObjectType.doSalesInvoice
        ElseIf arg2 = "20" Then
            Return DataObjectType.doTransCqPn
        ElseIf arg2 = "21" Then
            Return DataObjectType.doCQPnRoll
        ElseIf arg2 = "22" Then
            Return DataObjectType.doBank
        ElseIf arg2 = "23" Then
            Return DataObjectType.doBankAccount
        ElseIf arg2 = "24" Then
            Return DataObjectType.doBankVoucher
        ElseIf arg2 = "25" Then
            Return DataObjectType.doGLAccount
        ElseIf arg2 = "26" Then
            Return DataObjectType.doGLVoucher
        ElseIf arg2 = "27" Then
            Return DataObjectType.doOverheadPoolAcc
        ElseIf arg2 = "28" Then
            Return DataObjectType.doSafeDeposit
        ElseIf arg2 = "29" Then
            Return DataObjectType.doSafeDepositTrans
        ElseIf arg2 = "30" Then
            Return DataObjectType.doAccountsRP
        ElseIf arg2 = "31" Then
            Return DataObjectType.doARAPVoucher
        ElseIf arg2 = "32" Then
            Return DataObjectType.doPayPlan
        ElseIf arg2 = "33" Then
            Return DataObjectType.doUnitSet
        ElseIf arg2 = "34" Then
            Return DataObjectType.doArpShipLic
        ElseIf arg2 = "35" Then
            Return DataObjectType.doFARegistry
        ElseIf arg2 = "36" Then
            Return DataObjectType.doItemLangExt
        ElseIf arg2 = "37" Then
            Return DataObjectType.doARAPLangExt
        ElseIf arg2 = "38" Then
            Return DataObjectType.doBankLangExt
        ElseIf arg2 = "39" Then
            Return DataObjectType.doGLACLangExt
        ElseIf arg2 = "40" Then
            Return DataObjectType.doCustLangExt
        ElseIf arg2 = "41" Then
            Return DataObjectType.doItemAlters
        ElseIf arg2 = "42" Then
            Return DataObjectType.doItemBOM
        ElseIf arg2 = "43" Then
            Return DataObjectType.doSerialLot
        ElseIf arg2 = "44" Then
            Return DataObjectType.doItChCodes
        ElseIf arg2 = "45" Then
            Return DataObjectType.doWstChars
        ElseIf arg2 = "46" Then
            Return DataObjectType.doWorkStat
        ElseIf arg2 = "47" Then
            Return DataObjectType.doWstGroup
        ElseIf arg2 = "48" Then
            Return DataObjectType.doEmployee
        ElseIf arg2 = "49" Then
            Return DataObjectType.doEmpGroup
        ElseIf arg2 = "50" Then
            Return DataObjectType.doWrStCost
        ElseIf arg2 = "51" Then
            Return DataObjectType.doEmplCost
        ElseIf arg2 = "52" Then
            Return DataObjectType.doShifts
        ElseIf arg2 = "53" Then
            Return DataObjectType.doShiftAsg
        ElseIf arg2 = "54" Then
            Return DataObjectType.doBOM
        ElseIf arg2 = "55" Then
            Return DataObjectType.doOperation
        ElseIf arg2 = "56" Then
            Return DataObjectType.doRouting
        ElseIf arg2 = "57" Then
            Return DataObjectType.doPrdParams
        ElseIf arg2 = "58" Then
            Return DataObjectType.doQCCSet
        ElseIf arg2 = "59" Then
            Return DataObjectType.doDelCodes
        ElseIf arg2 = "60" Then
            Return DataObjectType.doGrpCodes
        ElseIf arg2 = "61" Then
            Return DataObjectType.doPosCodes
        ElseIf arg2 = "62" Then
            Return DataObjectType.doPPGCodes
        ElseIf arg2 = "63" Then
            Return DataObjectType.doSpeCodes
        ElseIf arg2 = "64" Then
            Return DataObjectType.doCypCodes
        ElseIf arg2 = "65" Then
            Return DataObjectType.doSalesmanCust
        ElseIf arg2 = "66" Then
            Return DataObjectType.doSlsRoute
        ElseIf arg2 = "67" Then
            Return DataObjectType.doSlsTarget
        ElseIf arg2 = "68" Then
            Return DataObjectType.doPrCampaign
        ElseIf arg2 = "69" Then
            Return DataObjectType.doSlCampaign
        ElseIf arg2 = "70" Then
            Return DataObjectType.doDistVehicle
        ElseIf arg2 = "71" Then
            Return DataObjectType.doDistRouting
        ElseIf arg2 = "72" Then
            Return DataObjectType.doDistOrder
        ElseIf arg2 = "73" Then
            Return DataObjectType.doCountry
        ElseIf arg2 = "74" Then
            Return DataObjectType.doCity
        ElseIf arg2 = "75" Then
            Return DataObjectType.doPostCode
        ElseIf arg2 = "76" Then
            Return DataObjectType.doTown
        ElseIf arg2 = "77" Then
            Return DataObjectType.doDistrict
        ElseIf arg2 = "78" Then
            Return DataObjectType.doItemClsAsgn
        ElseIf arg2 = "79" Then
            Return DataObjectType.doStdCostPrd
        ElseIf arg2 = "80" Then
            Return DataObjectType.doItmStdCosts
        ElseIf arg2 = "81" Then
            Return DataObjectType.doWStStdCosts
        ElseIf arg2 = "82" Then
            Return DataObjectType.doEmpStdCosts
        ElseIf arg2 = "83" Then
            Return DataObjectType.doStdBOMCosts
        ElseIf arg2 = "84" Then
            Return DataObjectType.doExceptns
        ElseIf arg2 = "85" Then
            Return DataObjectType.doSalesService
        ElseIf arg2 = "86" Then
            Return DataObjectType.doAddTax
        ElseIf arg2 = "87" Then
            Return DataObjectType.doPrdLine
        ElseIf arg2 = "88" Then
            Return DataObjectType.doDemandPegging
        ElseIf arg2 = "89" Then
            Return DataObjectType.doDateDiffInvoice
        ElseIf arg2 = "90" Then
            Return DataObjectType.doProject
        ElseIf arg2 = "91" Then
            Return DataObjectType.doRePayPlan
        ElseIf arg2 = "92" Then
            Return DataObjectType.doDistTemp
        ElseIf arg2 = "93" Then
            Return DataObjectType.doLocCodes
        ElseIf arg2 = "94" Then
            Return DataObjectType.doSalesConditionLine
        ElseIf arg2 = "95" Then
            Return DataObjectType.doSalesConditionGn
        ElseIf arg2 = "96" Then
            Return DataObjectType.doPurchConditionLine
        ElseIf arg2 = "97" Then
            Return DataObjectType.doPurchConditionGn
        ElseIf arg2 = "98" Then
            Return DataObjectType.doDemand
        ElseIf arg2 = "99" Then
            Return DataObjectType.doEximCredit
        ElseIf arg2 = "100" Then
            Return DataObjectType.doFreeZone
        ElseIf arg2 = "101" Then
            Return DataObjectType.doCustom
        ElseIf arg2 = "102" Then
            Return DataObjectType.doImportOpFiche
        ElseIf arg2 = "103" Then
            Return DataObjectType.doExportOpFiche
        ElseIf arg2 = "104" Then
            Return DataObjectType.doExTypedPurchInv
        ElseIf arg2 = "105" Then
            Return DataObjectType.doExTypedSalesInv
        ElseIf arg2 = "106" Then
            Return DataObjectType.doDIIB
        ElseIf arg2 = "107" Then
            Return DataObjectType.doMovementFiche
        ElseIf arg2 = "108" Then
            Return DataObjectType.doNationalizeFiche
        ElseIf arg2 = "109" Then
            Return DataObjectType.doEximDist
        ElseIf arg2 = "110" Then
            Return DataObjectType.doMark
        ElseIf arg2 = "111" Then
            Return DataObjectType.doDefField
        ElseIf arg2 = "112" Then
            Return DataObjectType.doDefFieldDef
        ElseIf arg2 = "113" Then
            Return DataObjectType.doMandField
        ElseIf arg2 = "114" Then
            Return DataObjectType.doCategList
        ElseIf arg2 = "115" Then
            Return DataObjectType.doRoleDef
        ElseIf arg2 = "116" Then
            Return DataObjectType.doWFlowCard
        ElseIf arg2 = "117" Then
            Return DataObjectType.doOccupation
        ElseIf arg2 = "118" Then
            Return DataObjectType.doGrpArp
        ElseIf arg2 = "119" Then
            Return DataObjectType.doCollatrlRoll
        ElseIf arg2 = "120" Then
            Return DataObjectType.doPurchOfOrder
        ElseIf arg2 = "121" Then
            Return DataObjectType.doPurchOffer
        ElseIf arg2 = "122" Then
            Return DataObjectType.doPurchOfCont
        ElseIf arg2 = "123" Then
            Return DataObjectType.doQProduction
        ElseIf arg2 = "124" Then
            Return DataObjectType.doCustomer
        ElseIf arg2 = "125" Then
            Return DataObjectType.doSaleOfCateg
        ElseIf arg2 = "126" Then
            Return DataObjectType.doContact
        ElseIf arg2 = "127" Then
            Return DataObjectType.doBankCredit
        ElseIf arg2 = "128" Then
            Return DataObjectType.doCostDistFiche
        ElseIf arg2 = "129" Then
            Return DataObjectType.doCharSet
        ElseIf arg2 = "130" Then
            Return DataObjectType.doVariant
        ElseIf arg2 = "131" Then
            Return DataObjectType.doEntegCode
        ElseIf arg2 = "132" Then
            Return DataObjectType.doEngChange
        ElseIf arg2 = "133" Then
            Return DataObjectType.doQCCAsgn
        ElseIf arg2 = "134" Then
            Return DataObjectType.doFAZFiche
        ElseIf arg2 = "135" Then
            Return DataObjectType.doSalesOffer
        ElseIf arg2 = "136" Then
            Return DataObjectType.doSalesCont
        ElseIf arg2 = "137" Then
            Return DataObjectType.doSalesProvDistFc
        ElseIf arg2 = "138" Then
            Return DataObjectType.doStopcause
        ElseIf arg2 = "139" Then
            Return DataObjectType.doSalesOpportunity
        ElseIf arg2 = "140" Then
            Return DataObjectType.doSalesActivity
        Else
            ' Any unmatched code, including an empty string, yields doMaterial, the same result as
            ' "0", so callers cannot tell a bad code from a material request.
            Return DataObjectType.doMaterial
        End If

    End Function

    ''' <summary>
    ''' Appends one timestamped line to Log_LogoObject.txt in the application folder. Once the file
    ''' reaches 5,000,000 bytes it is emptied first; for example, a 5,000,100-byte file is cleared
    ''' and the new line becomes its only content.
    ''' </summary>
    Public Sub Log_ObjectSave(ByVal hatatex As String)
        Try
            Dim fi As New IO.FileInfo(ApplicationPath() & "\Log_LogoObject.txt")
            ' FileInfo.Length throws when the file does not exist yet; the empty Catch swallows
            ' that, and AppendAllText then creates the file.
            If fi.Length >= 5000000 Then
                File.WriteAllText(ApplicationPath() & "\Log_LogoObject.txt", "")
            End If
        Catch
        End Try
        Try
            ' Now is turned into text with the current culture's format. Write failures are
            ' swallowed so that logging never interrupts the caller.
            File.AppendAllText(ApplicationPath() & "\Log_LogoObject.txt", Now & ": " & hatatex & vbCrLf)
        Catch
        End Try
    End Sub

#Region " IDisposable Support "

    ''' <summary>
    ''' The disposing branch is empty, so both the managed and finalizer paths only set the flag.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Tells the runtime not to run a finalizer for this instance, since Dispose has already
        ' run.
        GC.SuppressFinalize(Me)
    End Sub

#End Region
End Class
