Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DAS51.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property At() As String
            Get
                Return ResourceManager.GetString("At", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Baud() As String
            Get
                Return ResourceManager.GetString("Baud", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Baudrate() As String
            Get
                Return ResourceManager.GetString("Baudrate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Berechnet() As String
            Get
                Return ResourceManager.GetString("Berechnet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BluetoothDeviceString() As String
            Get
                Return ResourceManager.GetString("BluetoothDeviceString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnAddCustomer() As String
            Get
                Return ResourceManager.GetString("BtnAddCustomer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnAddSite() As String
            Get
                Return ResourceManager.GetString("BtnAddSite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnClear() As String
            Get
                Return ResourceManager.GetString("BtnClear", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnDelCustomer() As String
            Get
                Return ResourceManager.GetString("BtnDelCustomer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnDelSite() As String
            Get
                Return ResourceManager.GetString("BtnDelSite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnExportMeasurements() As String
            Get
                Return ResourceManager.GetString("BtnExportMeasurements", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnExportPoints() As String
            Get
                Return ResourceManager.GetString("BtnExportPoints", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnMeanValues() As String
            Get
                Return ResourceManager.GetString("BtnMeanValues", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnNewMeasurement() As String
            Get
                Return ResourceManager.GetString("BtnNewMeasurement", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnPdfExport() As String
            Get
                Return ResourceManager.GetString("BtnPdfExport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnPointMeasurementExport() As String
            Get
                Return ResourceManager.GetString("BtnPointMeasurementExport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnWordExport() As String
            Get
                Return ResourceManager.GetString("BtnWordExport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Cancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Chk3DView() As String
            Get
                Return ResourceManager.GetString("Chk3DView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChkAllPoints() As String
            Get
                Return ResourceManager.GetString("ChkAllPoints", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChkDisplayMenu() As String
            Get
                Return ResourceManager.GetString("ChkDisplayMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChkMedian() As String
            Get
                Return ResourceManager.GetString("ChkMedian", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChkNetworkConnection() As String
            Get
                Return ResourceManager.GetString("ChkNetworkConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChkSameAsOwner() As String
            Get
                Return ResourceManager.GetString("ChkSameAsOwner", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ClearOnlinedisplayQuestion() As String
            Get
                Return ResourceManager.GetString("ClearOnlinedisplayQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CO() As String
            Get
                Return ResourceManager.GetString("CO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COEinheit1() As String
            Get
                Return ResourceManager.GetString("COEinheit1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColAnlagennummer() As String
            Get
                Return ResourceManager.GetString("ColAnlagennummer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColAnrede() As String
            Get
                Return ResourceManager.GetString("ColAnrede", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColAnsprechpartner() As String
            Get
                Return ResourceManager.GetString("ColAnsprechpartner", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColBemerkung() As String
            Get
                Return ResourceManager.GetString("ColBemerkung", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColBetriebsdruck_Gas() As String
            Get
                Return ResourceManager.GetString("ColBetriebsdruck_Gas", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColBrennstoff() As String
            Get
                Return ResourceManager.GetString("ColBrennstoff", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColBrennstoff_Text() As String
            Get
                Return ResourceManager.GetString("ColBrennstoff_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColCO_Umgebung() As String
            Get
                Return ResourceManager.GetString("ColCO_Umgebung", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColDatumUhrzeit() As String
            Get
                Return ResourceManager.GetString("ColDatumUhrzeit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColDuesengroesse_Oel() As String
            Get
                Return ResourceManager.GetString("ColDuesengroesse_Oel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColEmail() As String
            Get
                Return ResourceManager.GetString("ColEmail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColFlow() As String
            Get
                Return ResourceManager.GetString("ColFlow", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColKundennummer() As String
            Get
                Return ResourceManager.GetString("ColKundennummer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColLeitungsart_Gas() As String
            Get
                Return ResourceManager.GetString("ColLeitungsart_Gas", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColLeitungsvolumen_Gas() As String
            Get
                Return ResourceManager.GetString("ColLeitungsvolumen_Gas", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColLuftdruck() As String
            Get
                Return ResourceManager.GetString("ColLuftdruck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColMessortname() As String
            Get
                Return ResourceManager.GetString("ColMessortname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColMobiltelefon() As String
            Get
                Return ResourceManager.GetString("ColMobiltelefon", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColName() As String
            Get
                Return ResourceManager.GetString("ColName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColNormiert() As String
            Get
                Return ResourceManager.GetString("ColNormiert", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColOelderivat_Index() As String
            Get
                Return ResourceManager.GetString("ColOelderivat_Index", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColOeldruck_Oel() As String
            Get
                Return ResourceManager.GetString("ColOeldruck_Oel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColOrt() As String
            Get
                Return ResourceManager.GetString("ColOrt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColPLZ() As String
            Get
                Return ResourceManager.GetString("ColPLZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColReserved_N1() As String
            Get
                Return ResourceManager.GetString("ColReserved_N1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColReserved_N2() As String
            Get
                Return ResourceManager.GetString("ColReserved_N2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColRusszahl_1() As String
            Get
                Return ResourceManager.GetString("ColRusszahl_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColRusszahl_2() As String
            Get
                Return ResourceManager.GetString("ColRusszahl_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColRusszahl_3() As String
            Get
                Return ResourceManager.GetString("ColRusszahl_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColSeriennummer() As String
            Get
                Return ResourceManager.GetString("ColSeriennummer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColSpruehwinkel_Oel() As String
            Get
                Return ResourceManager.GetString("ColSpruehwinkel_Oel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColStrasse() As String
            Get
                Return ResourceManager.GetString("ColStrasse", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColTelefax() As String
            Get
                Return ResourceManager.GetString("ColTelefax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColTelefon() As String
            Get
                Return ResourceManager.GetString("ColTelefon", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColValueBigDisplay() As String
            Get
                Return ResourceManager.GetString("ColValueBigDisplay", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColValueDraw() As String
            Get
                Return ResourceManager.GetString("ColValueDraw", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColValueName() As String
            Get
                Return ResourceManager.GetString("ColValueName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColValueUnit() As String
            Get
                Return ResourceManager.GetString("ColValueUnit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColValueValue() As String
            Get
                Return ResourceManager.GetString("ColValueValue", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColVerluste() As String
            Get
                Return ResourceManager.GetString("ColVerluste", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColWerksnummer() As String
            Get
                Return ResourceManager.GetString("ColWerksnummer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColZaehlernummer() As String
            Get
                Return ResourceManager.GetString("ColZaehlernummer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColZug() As String
            Get
                Return ResourceManager.GetString("ColZug", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Connect() As String
            Get
                Return ResourceManager.GetString("Connect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectedOn() As String
            Get
                Return ResourceManager.GetString("ConnectedOn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectingToDeviceOn() As String
            Get
                Return ResourceManager.GetString("ConnectingToDeviceOn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectWithDevice() As String
            Get
                Return ResourceManager.GetString("ConnectWithDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ContinousMeasurement() As String
            Get
                Return ResourceManager.GetString("ContinousMeasurement", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ContinueString() As String
            Get
                Return ResourceManager.GetString("ContinueString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ContinuousMeasurementActive() As String
            Get
                Return ResourceManager.GetString("ContinuousMeasurementActive", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CreateEmptyMeasurements() As String
            Get
                Return ResourceManager.GetString("CreateEmptyMeasurements", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CSVFilter() As String
            Get
                Return ResourceManager.GetString("CSVFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CustomersSuccessfullyTransfered() As String
            Get
                Return ResourceManager.GetString("CustomersSuccessfullyTransfered", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DAS5Graphics() As String
            Get
                Return ResourceManager.GetString("DAS5Graphics", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DAS5Tableprint() As String
            Get
                Return ResourceManager.GetString("DAS5Tableprint", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseCouldntBeRestoredFrom() As String
            Get
                Return ResourceManager.GetString("DatabaseCouldntBeRestoredFrom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseCouldntBeSaved() As String
            Get
                Return ResourceManager.GetString("DatabaseCouldntBeSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseRestoredFrom() As String
            Get
                Return ResourceManager.GetString("DatabaseRestoredFrom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseSavedTo() As String
            Get
                Return ResourceManager.GetString("DatabaseSavedTo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatarowsFound() As String
            Get
                Return ResourceManager.GetString("DatarowsFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatarowsImported() As String
            Get
                Return ResourceManager.GetString("DatarowsImported", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DegreesC() As String
            Get
                Return ResourceManager.GetString("DegreesC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteQuestion() As String
            Get
                Return ResourceManager.GetString("DeleteQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEMO() As String
            Get
                Return ResourceManager.GetString("DEMO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEMOCSV() As String
            Get
                Return ResourceManager.GetString("DEMOCSV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Disconnect() As String
            Get
                Return ResourceManager.GetString("Disconnect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DisconnectConnection() As String
            Get
                Return ResourceManager.GetString("DisconnectConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Disconnected() As String
            Get
                Return ResourceManager.GetString("Disconnected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Einheit1Index() As String
            Get
                Return ResourceManager.GetString("Einheit1Index", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptyMeasurementCount() As String
            Get
                Return ResourceManager.GetString("EmptyMeasurementCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptyMeasurements() As String
            Get
                Return ResourceManager.GetString("EmptyMeasurements", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptyValue() As String
            Get
                Return ResourceManager.GetString("EmptyValue", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorString() As String
            Get
                Return ResourceManager.GetString("ErrorString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EXCEL() As String
            Get
                Return ResourceManager.GetString("EXCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExcelAllFilesFilter() As String
            Get
                Return ResourceManager.GetString("ExcelAllFilesFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExcelExtension() As String
            Get
                Return ResourceManager.GetString("ExcelExtension", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Exists() As String
            Get
                Return ResourceManager.GetString("Exists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FatFilesystemRequest() As String
            Get
                Return ResourceManager.GetString("FatFilesystemRequest", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileAlreadyOpen() As String
            Get
                Return ResourceManager.GetString("FileAlreadyOpen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fileimport() As String
            Get
                Return ResourceManager.GetString("Fileimport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileNotFound() As String
            Get
                Return ResourceManager.GetString("FileNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FilesystemIncompatible() As String
            Get
                Return ResourceManager.GetString("FilesystemIncompatible", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property From() As String
            Get
                Return ResourceManager.GetString("From", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FromString() As String
            Get
                Return ResourceManager.GetString("FromString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FuelLPG() As String
            Get
                Return ResourceManager.GetString("FuelLPG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FuelNaturalGas() As String
            Get
                Return ResourceManager.GetString("FuelNaturalGas", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FuelOil() As String
            Get
                Return ResourceManager.GetString("FuelOil", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FuelWood() As String
            Get
                Return ResourceManager.GetString("FuelWood", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HELPPDF() As String
            Get
                Return ResourceManager.GetString("HELPPDF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HPa() As String
            Get
                Return ResourceManager.GetString("HPa", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportFinished() As String
            Get
                Return ResourceManager.GetString("ImportFinished", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportSuccessful() As String
            Get
                Return ResourceManager.GetString("ImportSuccessful", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Information() As String
            Get
                Return ResourceManager.GetString("Information", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property J2KDL00CSV() As String
            Get
                Return ResourceManager.GetString("J2KDL00CSV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property J2KDVTXT() As String
            Get
                Return ResourceManager.GetString("J2KDVTXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LanguageCroatian() As String
            Get
                Return ResourceManager.GetString("LanguageCroatian", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LanguageEnglish() As String
            Get
                Return ResourceManager.GetString("LanguageEnglish", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LanguageFrench() As String
            Get
                Return ResourceManager.GetString("LanguageFrench", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LanguageGerman() As String
            Get
                Return ResourceManager.GetString("LanguageGerman", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblArticleNumber() As String
            Get
                Return ResourceManager.GetString("LblArticleNumber", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblFuel() As String
            Get
                Return ResourceManager.GetString("LblFuel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblIpAddress() As String
            Get
                Return ResourceManager.GetString("LblIpAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblManufacturer() As String
            Get
                Return ResourceManager.GetString("LblManufacturer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblModelNumber() As String
            Get
                Return ResourceManager.GetString("LblModelNumber", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblOutput() As String
            Get
                Return ResourceManager.GetString("LblOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblOutputUnit() As String
            Get
                Return ResourceManager.GetString("LblOutputUnit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblRegistrationNumber() As String
            Get
                Return ResourceManager.GetString("LblRegistrationNumber", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblSeconds() As String
            Get
                Return ResourceManager.GetString("LblSeconds", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblSerialNumber() As String
            Get
                Return ResourceManager.GetString("LblSerialNumber", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblType() As String
            Get
                Return ResourceManager.GetString("LblType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LblYear() As String
            Get
                Return ResourceManager.GetString("LblYear", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Length() As String
            Get
                Return ResourceManager.GetString("Length", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Luftdruck() As String
            Get
                Return ResourceManager.GetString("Luftdruck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MainTitle() As String
            Get
                Return ResourceManager.GetString("MainTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Measurement() As String
            Get
                Return ResourceManager.GetString("Measurement", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MeasurementLength() As String
            Get
                Return ResourceManager.GetString("MeasurementLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MeasurementPoints() As String
            Get
                Return ResourceManager.GetString("MeasurementPoints", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MeasurementResult() As String
            Get
                Return ResourceManager.GetString("MeasurementResult", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Measurements() As String
            Get
                Return ResourceManager.GetString("Measurements", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MeasurementSite() As String
            Get
                Return ResourceManager.GetString("MeasurementSite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MeasurementsStarttime() As String
            Get
                Return ResourceManager.GetString("MeasurementsStarttime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MeasurementStopped() As String
            Get
                Return ResourceManager.GetString("MeasurementStopped", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuDatabase() As String
            Get
                Return ResourceManager.GetString("MenuDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuDevice() As String
            Get
                Return ResourceManager.GetString("MenuDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuExit() As String
            Get
                Return ResourceManager.GetString("MenuExit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuExport() As String
            Get
                Return ResourceManager.GetString("MenuExport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuFile() As String
            Get
                Return ResourceManager.GetString("MenuFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuHelp() As String
            Get
                Return ResourceManager.GetString("MenuHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuImport() As String
            Get
                Return ResourceManager.GetString("MenuImport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuLanguage() As String
            Get
                Return ResourceManager.GetString("MenuLanguage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOwnData() As String
            Get
                Return ResourceManager.GetString("MenuOwnData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuPointMeasurements() As String
            Get
                Return ResourceManager.GetString("MenuPointMeasurements", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuPrint() As String
            Get
                Return ResourceManager.GetString("MenuPrint", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuReadCard() As String
            Get
                Return ResourceManager.GetString("MenuReadCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuSettings() As String
            Get
                Return ResourceManager.GetString("MenuSettings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuTransfer() As String
            Get
                Return ResourceManager.GetString("MenuTransfer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Messgeraet() As String
            Get
                Return ResourceManager.GetString("Messgeraet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MgKwh0() As String
            Get
                Return ResourceManager.GetString("MgKwh0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MgM3() As String
            Get
                Return ResourceManager.GetString("MgM3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MgM3String() As String
            Get
                Return ResourceManager.GetString("MgM3String", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MgMJ() As String
            Get
                Return ResourceManager.GetString("MgMJ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MgN() As String
            Get
                Return ResourceManager.GetString("MgN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MS() As String
            Get
                Return ResourceManager.GetString("MS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NameOfMeasurementQuestion() As String
            Get
                Return ResourceManager.GetString("NameOfMeasurementQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Naming() As String
            Get
                Return ResourceManager.GetString("Naming", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavAddNew() As String
            Get
                Return ResourceManager.GetString("NavAddNew", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavCountFormat() As String
            Get
                Return ResourceManager.GetString("NavCountFormat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavDelete() As String
            Get
                Return ResourceManager.GetString("NavDelete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavMoveFirst() As String
            Get
                Return ResourceManager.GetString("NavMoveFirst", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavMoveLast() As String
            Get
                Return ResourceManager.GetString("NavMoveLast", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavMoveNext() As String
            Get
                Return ResourceManager.GetString("NavMoveNext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavMovePrevious() As String
            Get
                Return ResourceManager.GetString("NavMovePrevious", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NavPosition() As String
            Get
                Return ResourceManager.GetString("NavPosition", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NO() As String
            Get
                Return ResourceManager.GetString("NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NO2() As String
            Get
                Return ResourceManager.GetString("NO2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NO2Einheit1() As String
            Get
                Return ResourceManager.GetString("NO2Einheit1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoAccessOnFile() As String
            Get
                Return ResourceManager.GetString("NoAccessOnFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoCOM() As String
            Get
                Return ResourceManager.GetString("NoCOM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoConnection() As String
            Get
                Return ResourceManager.GetString("NoConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoConnectionToDevice() As String
            Get
                Return ResourceManager.GetString("NoConnectionToDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoCustomerSelected() As String
            Get
                Return ResourceManager.GetString("NoCustomerSelected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NOEinheit1() As String
            Get
                Return ResourceManager.GetString("NOEinheit1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoMeasuringPlaceForCustomer() As String
            Get
                Return ResourceManager.GetString("NoMeasuringPlaceForCustomer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NotConnected() As String
            Get
                Return ResourceManager.GetString("NotConnected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NOx() As String
            Get
                Return ResourceManager.GetString("NOx", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NOxEinheit1() As String
            Get
                Return ResourceManager.GetString("NOxEinheit1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NULL() As String
            Get
                Return ResourceManager.GetString("NULL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property O2() As String
            Get
                Return ResourceManager.GetString("O2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property O2Bezug() As String
            Get
                Return ResourceManager.GetString("O2Bezug", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property oClock() As String
            Get
                Return ResourceManager.GetString("oClock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenMeasurementFile() As String
            Get
                Return ResourceManager.GetString("OpenMeasurementFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OverwriteFileQuestion() As String
            Get
                Return ResourceManager.GetString("OverwriteFileQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OwnData() As String
            Get
                Return ResourceManager.GetString("OwnData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OwnDataLabels() As String
            Get
                Return ResourceManager.GetString("OwnDataLabels", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Pause() As String
            Get
                Return ResourceManager.GetString("Pause", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PdfAllFilesFilter() As String
            Get
                Return ResourceManager.GetString("PdfAllFilesFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PdfExcelAllFilesFilter() As String
            Get
                Return ResourceManager.GetString("PdfExcelAllFilesFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PdfExtension() As String
            Get
                Return ResourceManager.GetString("PdfExtension", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PointMeasurement() As String
            Get
                Return ResourceManager.GetString("PointMeasurement", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PointMeasurementActive() As String
            Get
                Return ResourceManager.GetString("PointMeasurementActive", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PointmeasurementFrom() As String
            Get
                Return ResourceManager.GetString("PointmeasurementFrom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PointmeasurementReadAndAccounted() As String
            Get
                Return ResourceManager.GetString("PointmeasurementReadAndAccounted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Ppm() As String
            Get
                Return ResourceManager.GetString("Ppm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PpmN() As String
            Get
                Return ResourceManager.GetString("PpmN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Progress() As String
            Get
                Return ResourceManager.GetString("Progress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReallyWantToChangeLanguage() As String
            Get
                Return ResourceManager.GetString("ReallyWantToChangeLanguage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RestoreDatabase() As String
            Get
                Return ResourceManager.GetString("RestoreDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SalutationCompany() As String
            Get
                Return ResourceManager.GetString("SalutationCompany", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SalutationMr() As String
            Get
                Return ResourceManager.GetString("SalutationMr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SalutationMrs() As String
            Get
                Return ResourceManager.GetString("SalutationMrs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveDatabase() As String
            Get
                Return ResourceManager.GetString("SaveDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Schnittstelle() As String
            Get
                Return ResourceManager.GetString("Schnittstelle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectedFileNoAccess() As String
            Get
                Return ResourceManager.GetString("SelectedFileNoAccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SerialNumberString() As String
            Get
                Return ResourceManager.GetString("SerialNumberString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SO2() As String
            Get
                Return ResourceManager.GetString("SO2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SO2Einheit1() As String
            Get
                Return ResourceManager.GetString("SO2Einheit1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StandardMeasurementsiteCreated() As String
            Get
                Return ResourceManager.GetString("StandardMeasurementsiteCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StopMeasurement() As String
            Get
                Return ResourceManager.GetString("StopMeasurement", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Stroemung() As String
            Get
                Return ResourceManager.GetString("Stroemung", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabBigDisplay() As String
            Get
                Return ResourceManager.GetString("TabBigDisplay", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabBoiler() As String
            Get
                Return ResourceManager.GetString("TabBoiler", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabBurner() As String
            Get
                Return ResourceManager.GetString("TabBurner", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabCustomers() As String
            Get
                Return ResourceManager.GetString("TabCustomers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabDetails() As String
            Get
                Return ResourceManager.GetString("TabDetails", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabEngine() As String
            Get
                Return ResourceManager.GetString("TabEngine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabGraphic() As String
            Get
                Return ResourceManager.GetString("TabGraphic", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabInstallation() As String
            Get
                Return ResourceManager.GetString("TabInstallation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabMeasuredData() As String
            Get
                Return ResourceManager.GetString("TabMeasuredData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabMeasurements() As String
            Get
                Return ResourceManager.GetString("TabMeasurements", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabNumeric() As String
            Get
                Return ResourceManager.GetString("TabNumeric", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabOnline() As String
            Get
                Return ResourceManager.GetString("TabOnline", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabOverview() As String
            Get
                Return ResourceManager.GetString("TabOverview", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabOwner() As String
            Get
                Return ResourceManager.GetString("TabOwner", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TabSites() As String
            Get
                Return ResourceManager.GetString("TabSites", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Taupunkt() As String
            Get
                Return ResourceManager.GetString("Taupunkt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TempAir() As String
            Get
                Return ResourceManager.GetString("TempAir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TempBoiler() As String
            Get
                Return ResourceManager.GetString("TempBoiler", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TempGas() As String
            Get
                Return ResourceManager.GetString("TempGas", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TheFile() As String
            Get
                Return ResourceManager.GetString("TheFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ThereWere() As String
            Get
                Return ResourceManager.GetString("ThereWere", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TransferCustomer() As String
            Get
                Return ResourceManager.GetString("TransferCustomer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TransferSuccesfull() As String
            Get
                Return ResourceManager.GetString("TransferSuccesfull", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTAddComment() As String
            Get
                Return ResourceManager.GetString("TTAddComment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTAddPoint() As String
            Get
                Return ResourceManager.GetString("TTAddPoint", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTBackupInterval() As String
            Get
                Return ResourceManager.GetString("TTBackupInterval", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTChooseMeasurementtype() As String
            Get
                Return ResourceManager.GetString("TTChooseMeasurementtype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTChooseSavePath() As String
            Get
                Return ResourceManager.GetString("TTChooseSavePath", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTCustomerSearch() As String
            Get
                Return ResourceManager.GetString("TTCustomerSearch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTEndPoint() As String
            Get
                Return ResourceManager.GetString("TTEndPoint", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTRestoreDatabase() As String
            Get
                Return ResourceManager.GetString("TTRestoreDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTSaveDatabase() As String
            Get
                Return ResourceManager.GetString("TTSaveDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTSavepath() As String
            Get
                Return ResourceManager.GetString("TTSavepath", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTStartContinuous() As String
            Get
                Return ResourceManager.GetString("TTStartContinuous", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TTStopContinuous() As String
            Get
                Return ResourceManager.GetString("TTStopContinuous", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UntilString() As String
            Get
                Return ResourceManager.GetString("UntilString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Value00() As String
            Get
                Return ResourceManager.GetString("Value00", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Verluste() As String
            Get
                Return ResourceManager.GetString("Verluste", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Warning() As String
            Get
                Return ResourceManager.GetString("Warning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WarningExportContinuousMeasurementAndPointMeasurement() As String
            Get
                Return ResourceManager.GetString("WarningExportContinuousMeasurementAndPointMeasurement", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WindowCloseMeasurementStopQuestion() As String
            Get
                Return ResourceManager.GetString("WindowCloseMeasurementStopQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Wirkungsgrad() As String
            Get
                Return ResourceManager.GetString("Wirkungsgrad", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WithString() As String
            Get
                Return ResourceManager.GetString("WithString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WordFilesFilter() As String
            Get
                Return ResourceManager.GetString("WordFilesFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Zug() As String
            Get
                Return ResourceManager.GetString("Zug", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
