' Declares the entry points of two native libraries, plus the constants their callers pass in and
' compare results against, so the rest of the program reaches the fingerprint module through one
' place. A caller opens a device with ZAZOpenDeviceEx and passes the handle and a device address
' to most later calls, then closes it with ZAZCloseDeviceEx. Most functions return an Int32 status
' that is checked against the ZAZ_ codes below, and ZAZErr2Str turns such a code into text.
' Feature data moves between captured images, the numbered buffers and stored pages by buffer ID
' and page number.
Imports System.Runtime.InteropServices

Module APIt

    ''' <summary>
    ''' Both timing values are in milliseconds, as marked. Nothing in this module reads them, so
    ''' callers decide where the wait and the delay apply.
    ''' </summary>
    Public Const ZAZ_MAXWAITTIME As Integer = 2000  'UNIT:ms
    Public Const DELAY_TIME As Integer = 150  'UNIT:ms

    'Function calling return code
    Public Const ZAZ_OK = 0
    Public Const ZAZ_COMM_ERR = 1
    Public Const ZAZ_NO_FINGER = 2
    Public Const ZAZ_GET_IMG_ERR = 3
    Public Const ZAZ_FP_TOO_DRY = 4
    Public Const ZAZ_FP_TOO_WET = 5
    Public Const ZAZ_FP_DISORDER = 6
    Public Const ZAZ_LITTLE_FEATURE = 7
    Public Const ZAZ_NOT_MATCH = 8
    Public Const ZAZ_NOT_SEARCHED = 9
    Public Const ZAZ_MERGE_ERR = 10
    Public Const ZAZ_ADDRESS_OVER = 11
    Public Const ZAZ_READ_ERR = 12
    Public Const ZAZ_UP_TEMP_ERR = 13
    Public Const ZAZ_RECV_ERR = 14
    Public Const ZAZ_UP_IMG_ERR = 15
    Public Const ZAZ_DEL_TEMP_ERR = 16
    Public Const ZAZ_CLEAR_TEMP_ERR = 17
    Public Const ZAZ_SLEEP_ERR = 18
    Public Const ZAZ_INVALID_PASSWORD = 19
    Public Const ZAZ_RESET_ERR = 20
    Public Const ZAZ_INVALID_IMAGE = 21
    Public Const ZAZ_HANGOVER_UNREMOVE = 23

    'Char buffer ID
    Public Const CHAR_BUFFER_A = 1
    Public Const CHAR_BUFFER_B = 2
    Public Const MODEL_BUFFER = 3

    'Module device address,if is only one device , its address always -1  , 
    'user can getting address by auto search  communication function
    Public Const DevAddr = -1
    'Communication port
    Public Const COM1 = 1
    Public Const COM2 = 2
    Public Const COM3 = 3

    'User defined device type, according to getting device number function
    Public Const DEVICE_USB = 0
    Public Const DEVICE_COM = 1
    Public Const DEVICE_UDisk = 2

    'Baud rate 
    Public Const BAUD_RATE_9600 = 0
    Public Const BAUD_RATE_19200 = 1
    Public Const BAUD_RATE_38400 = 2
    Public Const BAUD_RATE_57600 = 3
    Public Const BAUD_RATE_115200 = 4


    'Max packge size is 848Bytes,Please don't modify package size use user command register command, it will cause  operatement error
    Public Const MAX_PACKAGE_SIZE_ = 848

    'Auto allocate enroll template space in  XSW760
    'With 256 byte space allocate
    Public Const CHAR_LEN_NORMAL = 1298
    'With 512 byte space allocate
    Public Const CHAR_LEN_AES1711 = 4132

#Region " zazintf"

    ''' <summary>
    ''' Both count functions fill iNums through ByRef and separately return a status, so check that
    ''' status before trusting the count.
    ''' </summary>
    Declare Function ZAZGetUSBDevNum Lib "ZAZAPIt.DLL" (ByRef iNums As Int32) As Int32

    Declare Function ZAZGetUDiskNum Lib "ZAZAPIt.DLL" (ByRef iNums As Int32) As Int32

    ''' <summary>
    ''' The later calls take the handle as a plain Int32, but this one takes an Int32 array. That
    ''' array is passed as a pointer to its first element, so the caller must allocate at least one
    ''' element before the call.
    ''' </summary>
    Declare Function ZAZOpenDeviceEx Lib "ZAZAPIt.dll" (ByVal pHandle() As Int32, ByVal nDeviceType As Int32, ByVal iCom As Int32, ByVal iBaud As Int32, ByVal nPackageSize As Int32, ByVal iDevNum As Int32) As Int32

    Declare Function ZAZCloseDeviceEx Lib "ZAZAPIt.DLL" (ByVal iHandle As Int32) As Int32

    ''' <summary>
    ''' Returns text for a status code, so a caller can describe any non-zero result from the other
    ''' calls.
    ''' </summary>
    Declare Function ZAZErr2Str Lib "ZAZAPIt.dll" (ByVal nErrCode As Int32) As String

    Declare Function ZAZGetImage Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32) As Int32

    Declare Function ZAZGenChar Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32) As Int32

    Declare Function ZAZShowFingerData Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal pImageData() As Byte) As Int32

    Declare Function ZAZRegModule Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32) As Int32

    ''' <summary>
    ''' iPageID names the storage page. ZAZLoadChar uses the same buffer and page pair in the
    ''' opposite direction.
    ''' </summary>
    Declare Function ZAZStoreChar Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal iPageID As Int32) As Int32

    Declare Function ZAZMatch Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32, ByRef iScore As Int32) As Int32

    ''' <summary>
    ''' Both searches take a start page and a page count, which give the range scanned, and hand
    ''' results back through the ByRef iMbAddress and iscore.
    ''' </summary>
    Declare Function ZAZSearch Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal iStartPage As Int32, ByVal iPageNum As Int32, ByRef iMbAddress As Int32, ByRef iscore As Long) As Int32

    Declare Function ZAZHighSpeedSearch Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal iStartPage As Int32, ByVal iPageNum As Int32, ByRef iMbAddress As Int32, ByRef iscore As Long) As Int32

    Declare Function ZAZDelChar Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal iStartPageID As Int32, ByVal nDelPageNum As Int32) As Int32

    Declare Function ZAZEmpty Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32) As Int32

    ''' <summary>
    ''' Array arguments such as pParTable, pInf, pRandom and UserContent are passed as pointers to
    ''' memory the caller owns. The Declare carries no length, so each array must be allocated
    ''' before the call.
    ''' </summary>
    Declare Function ZAZReadParTable Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pParTable() As Byte) As Int32

    Declare Function ZAZReadInfPage Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pInf() As Byte) As Int32

    Declare Function ZAZTemplateNum Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByRef iMbNum As Int32) As Int32

    Declare Function ZAZWriteReg Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal iRegAddr As Int32, ByVal iRegValue As Int32) As Int32

    Declare Function ZAZSetBaud Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal nBaudNum As Int32) As Int32

    Declare Function ZAZSetSecurLevel Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal nLevel As Int32) As Int32

    Declare Function ZAZSetPacketSize Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal nSize As Int32) As Int32

    Declare Function ZAZGetRandomData Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pRandom() As Byte) As Int32

    Declare Function ZASetChipAddr Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pChipAddr() As Byte) As Int32

    Declare Function ZAZReadIndexTable Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32, ByVal npage As Int32, ByVal UserContent() As Byte) As Int32

    Declare Function ZAZDoUserDefine Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal GPIO As Int32, ByVal STATE As Int32) As Int32

    Declare Function ZAZLoadChar Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal iPageID As Int32) As Int32

    ''' <summary>
    ''' ZAZUpChar and ZAZDownChar pass the template length ByRef, so the native side can change it.
    ''' ZAZDownImage takes iImageLength ByVal, so its value never comes back.
    ''' </summary>
    Declare Function ZAZUpChar Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal pTemplet() As Byte, ByRef iTempletLength As Int32) As Int32

    Declare Function ZAZDownChar Lib "ZAZAPIt.dll" (ByVal hHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal pTemplet() As Byte, ByRef iTempletLength As Int32) As Int32

    Declare Function ZAZUpImage Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pImageData() As Byte, ByRef iImageLength As Int32) As Int32

    Declare Function ZAZDownImage Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pImageData() As Byte, ByVal iImageLength As Int32) As Int32

    ''' <summary>
    ''' File names are passed as Char arrays, not Strings, so the caller converts the path, for
    ''' example with ToCharArray.
    ''' </summary>
    Declare Function ZAZImgData2BMP Lib "ZAZAPIt.dll" (ByVal pImgData() As Byte, ByVal pImageFile() As Char) As Int32

    Declare Function ZAZGetImgDataFromBMP Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal pImageFile() As Char, ByVal pImgData() As Byte, ByRef iImageLength As Int32) As Int32

    Declare Function ZAZReadInfo Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal nPage As Int32, ByVal UserContent() As Byte) As Int32

    Declare Function ZAZWriteInfo Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal nPage As Int32, ByVal UserContent() As Byte) As Int32

    Declare Function ZAZSetPwd Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pPassword() As Char) As Int32

    Declare Function ZAZVfyPwd Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal pPassword() As Char) As Int32

    Declare Function ZAZUpChar2File Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal pFileName() As Char) As Int32

    Declare Function ZAZDownCharFromFile Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal iBufferID As Int32, ByVal pFileName() As Char) As Int32

    ''' <summary>
    ''' These two calls take no handle or address, unlike the device calls. Their length argument
    ''' pairs with the CHAR_LEN_ constants above.
    ''' </summary>
    Declare Function ZAZSetCharLen Lib "ZAZAPIt.dll" (ByVal nLen As Int32) As Int32

    Declare Function ZAZGetCharLen Lib "ZAZAPIt.dll" (ByRef nLen As Int32) As Int32

    Declare Function ZAZSetledsound Lib "ZAZAPIt.dll" (ByVal pHandle As Int32, ByVal nAddr As Int32, ByVal red As Int32, ByVal green As Int32, ByVal sound As Int32, ByVal moveflag As Int32, ByVal timecount As Int32) As Int32

#End Region

#Region " ARTHDll"

    ''' <summary>
    ''' Both functions take byte arrays and no handle. GenChar is a separate export from ZAZGenChar,
    ''' and the two should not be mixed up despite the similar names.
    ''' </summary>
    Declare Function Match2Fp Lib "ARTH_DLL.dll" (ByVal Src() As Byte, ByVal Dst() As Byte) As Int32

    Declare Function GenChar Lib "ARTH_DLL.dll" (ByVal FingerData() As Byte, ByVal CharData() As Byte) As Int32

#End Region

End Module
