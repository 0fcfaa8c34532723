/*
 * Declares the enumerations for scanner, camera and video settings, item properties, acquisition
 * options and error codes, and nothing else: it holds no methods and no state. Every member has an
 * explicit number, so the order of declaration carries no meaning and changing a number changes
 * what a stored or exchanged value decodes to. Enums marked Flags are meant to be combined with
 * bitwise OR and tested with AND. The others name one choice at a time. A few declare mask members
 * that pick out a group of bits from a combined value.
 */
using System;

namespace Leadtools.Wia
{
   /// <summary>
   /// Combine members with bitwise OR and test them with (value &amp; member) != 0. None sets no
   /// bit and is also what default(WiaAcquireFlags) yields.
   /// </summary>
   [System.Flags]
   public enum WiaAcquireFlags : int
   {
      None = 0,
      NoDefault = 1,
      SingleImage = 2,
      ShowUserInterface = 3,
      UseCommonUI = 4,
   }

   /// <summary>
   /// Both markers can be set at once: StartOfPage | EndOfPage is 3, and each bit is tested on its
   /// own.
   /// </summary>
   [System.Flags]
   public enum WiaAcquiredPageFlags : int
   {
      None = 0,
      StartOfPage = 1,
      EndOfPage = 2,
   }

   public enum WiaAutoDeskewMode : int
   {
      On = 0,
      Off = 1,
   }

   /// <summary>
   /// No member is 0 here, so default(WiaCaptureMode) is an unnamed value: Enum.IsDefined returns
   /// false for it and ToString prints "0". Set a member explicitly before use. The same holds for
   /// every enum below whose lowest member is 1.
   /// </summary>
   public enum WiaCaptureMode : int
   {
      Normal = 1,
      Burst = 2,
      Timelapse = 3,
   }

   /// <summary>
   /// Names cover 1 through 8 with no gaps, although Flatbed (2) is declared after Feeder (3). A
   /// range check of 1 to 8 accepts exactly the named values, and 0 is unnamed.
   /// </summary>
   public enum WiaCategories : int
   {
      FinishedFile = 1,
      Feeder = 3,
      Flatbed = 2,
      Film = 4,
      Root = 5,
      Folder = 6,
      FeederFront = 7,
      FeederBack = 8,
   }

   /// <summary>
   /// Values run 0 through 8 with no gaps, so None is both the default and the lowest value.
   /// </summary>
   public enum WiaCompressionMode : int
   {
      None = 0,
      Rle4 = 1,
      Rle8 = 2,
      Group3 = 3,
      Group4 = 4,
      Jpeg = 5,
      Jbig = 6,
      Jpeg2000 = 7,
      Png = 8,
   }

   public enum WiaDeviceType : int
   {
      Default = 0,
      Scanner = 1,
      DigitalCamera = 2,
      StreamingVideo = 3,
   }

   /// <summary>
   /// Each member is a single distinct bit from 1 up to 8192. Duplexer (4) is declared out of
   /// numeric order. Example: a device reporting 7 has Feeder | Flatbed | Duplexer.
   /// </summary>
   [System.Flags]
   public enum WiaDocumentHandlingCapabilitiesFlags : int
   {
      Feeder = 1,
      Flatbed = 2,
      DetectFlatbed = 8,
      DetectScan = 16,
      DetectFeed = 32,
      DetectDuplex = 64,
      DetectFeedAvailable = 128,
      DetectDupAvailable = 256,
      Duplexer = 4,
      Tpa = 512,
      DetectTpa = 1024,
      Storage = 2048,
      DetectStorage = 4096,
      AdvancedDuplex = 8192,
   }

   /// <summary>
   /// Each member is a single distinct bit from 1 to 2048, so a status value can report several
   /// states together. Example: 33 is FeederReady | PaperJam, and (33 &amp; PaperJam) != 0 detects
   /// the jam.
   /// </summary>
   [System.Flags]
   public enum WiaDocumentHandlingStatusFlags : int
   {
      FeederReady = 1,
      FlatbedReady = 2,
      DuplexerReady = 4,
      FlatbedCoverUp = 8,
      PapaerPathCoverUp = 16,
      PaperJam = 32,
      TpaReady = 64,
      StorageReady = 128,
      StorageFull = 256,
      MultipleFeeder = 512,
      DeviceAttention = 1024,
      LampError = 2048,
   }

   public enum WiaEffectMode : int
   {
      Standard = 1,
      BlackWhite = 2,
      Sepia = 3,
   }

   [Flags]
   public enum WiaEnumCapabilitiesFlags : int
   {
      None = 0,
   }

   [Flags]
   public enum WiaEnumFormatsFlags : int
   {
      None = 0,
   }

   /// <summary>
   /// All 27 codes are consecutive negatives from -1450 down to -1476, so an int v has a name
   /// exactly when -1476 &lt;= v &lt;= -1450. Example: -1455 casts to Busy. An int outside that
   /// range still casts without error but has no name.
   /// </summary>
   public enum WiaExceptionCode : int
   {
      GeneralError = -1450,
      PaperJam = -1451,
      PaperEmpty = -1452,
      PaperProblem = -1453,
      Offline = -1454,
      Busy = -1455,
      WarmingUp = -1456,
      UserIntervention = -1457,
      ItemDeleted = -1458,
      DeviceCommunication = -1459,
      InvalidCommand = -1460,
      IncorrectHardwareSetting = -1461,
      Locked = -1462,
      ExceptionInDriver = -1463,
      InvalidDriverResponse = -1464,
      CoverOpen = -1465,
      LampOff = -1466,
      Destination = -1467,
      NetwrokReservationFailed = -1468,
      NoDeviceAvailable = -1469,
      NoDeviceSelected = -1470,
      InvalidStreamingVideoDevice = -1471,
      VideoStreamNotInitialized = -1472,
      AccessDenied = -1473,
      NoItemsAvailable = -1474,
      UnknownError = -1475,
      InvalidWiaVersion = -1476,
   }

   public enum WiaExposureMeteringMode : int
   {
      Average = 1,
      CenterWeight = 2,
      MultiSpot = 3,
      CenterSpot = 4,
   }

   public enum WiaExposureMode : int
   {
      Manual = 1,
      Auto = 2,
      AperturePriority = 3,
      Shutter_Priority = 4,
      Creative = 5,
      Action = 6,
      Portrait = 7,
   }

   /// <summary>
   /// Values run 0 through 36 with no gaps, so all 37 names are covered by that range. Xml (21)
   /// precedes Rtf (20) and Wma (31) precedes Aiff (30) only in declaration. Enum.GetValues returns
   /// them sorted by value, not in the order written.
   /// </summary>
   public enum WiaFileFormats
   {
      None = 0,
      Bmp = 1,
      Ciff = 2,
      Emf = 3,
      Exif = 4,
      Fpx = 5,
      Gif = 6,
      Ico = 7,
      Jbig = 8,
      Jpeg = 9,
      J2k = 10,
      J2kx = 11,
      MemoryBmp = 12,
      Pcd = 13,
      Pct = 14,
      Png = 15,
      Raw = 16,
      RawRgb = 17,
      Tiff = 18,
      Wmf = 19,
      Xml = 21,
      Rtf = 20,
      Html = 22,
      Txt = 23,
      Pdfa = 24,
      Xps = 25,
      Mpg = 26,
      Avi = 27,
      Wav = 28,
      Mp3 = 29,
      Wma = 31,
      Aiff = 30,
      Asf = 32,
      Script = 33,
      Exec = 34,
      Unicode16 = 35,
      Dpof = 36,
   }

   public enum WiaFilmScanMode
   {
      ColorSlide = 0,
      ColorNegative = 1,
      BlackWhiteNegative = 2,
   }

   public enum WiaFlashMode : int
   {
      Auto = 1,
      Off = 2,
      Fill = 3,
      RedeyeAuto = 4,
      RedeyeFill = 5,
      ExternalSync = 6,
   }

   public enum WiaFocusMeteringMode : int
   {
      CenterSpot = 1,
      MultiSpot = 2,
   }

   public enum WiaFocusMode : int
   {
      Manual = 1,
      Auto = 2,
      MacroAuto = 3,
   }

   /// <summary>
   /// Uses the same numbers 0 to 2 as WiaHorizontalSheetFeederRegistrationMode. An int cast from
   /// one to the other keeps Left, Centered and Right aligned.
   /// </summary>
   public enum WiaHorizontalBedRegistrationMode : int
   {
      Left = 0,
      Centered = 1,
      Right = 2,
   }

   public enum WiaHorizontalSheetFeederRegistrationMode : int
   {
      Left = 0,
      Centered = 1,
      Right = 2,
   }

   /// <summary>
   /// Values run 0 through 11 with no gaps. RawRgb (6) comes before RawBgr (7) in value even though
   /// it is declared after it.
   /// </summary>
   public enum WiaImageDataType
   {
      Threshold = 0,
      Dither = 1,
      Grayscale = 2,
      Color = 3,
      ColorThreshold = 4,
      ColorDither = 5,
      RawBgr = 7,
      RawRgb = 6,
      RawYuv = 8,
      RawYuvk = 9,
      RawCmy = 10,
      RawCmyk = 11,
   }

   /// <summary>
   /// Two masks split a combined value into groups. Mask (15) covers the low content bits Color,
   /// Grayscale and Text. SizeMask (983040, bits 16 to 19) covers MinimizeSize, MaximizeQuality and
   /// BestPreview. Example: Color | MaximizeQuality is 131073; ANDing it with Mask gives 1 (Color)
   /// and with SizeMask gives 131072 (MaximizeQuality).
   /// </summary>
   [Flags]
   public enum WiaImageType
   {
      None = 0,
      Text = 4,
      Grayscale = 2,
      Color = 1,
      Mask = 15,
      MinimizeSize = 65536,
      MaximizeQuality = 131072,
      SizeMask = 983040,
      BestPreview = 262144,
   }

   /// <summary>
   /// RD is 129 and RWD is 131. HasFlag(RD) is true only when both Read and CanBeDeleted are set,
   /// so a value of 1 alone fails that test.
   /// </summary>
   [Flags]
   public enum WiaItemAccessRights
   {
      Read = 1,
      Write = 2,
      CanBeDeleted = 128,
      RD = Read | CanBeDeleted,
      RWD = Read | Write | CanBeDeleted,
   }

   public enum WiaItemPlanarMode
   {
      PackedPixel = 0,
      Planar = 1,
   }

   /// <summary>
   /// Removed is int.MinValue, the top bit 0x80000000. Mask is -2146435073, which is 0x800FFFFF:
   /// the top bit plus bits 0 to 19. Every named member lies inside Mask, so value &amp; Mask keeps
   /// all named flags and clears only bits 20 to 30. Enum.GetValues orders members by unsigned
   /// value, which places Removed and Mask last.
   /// </summary>
   [Flags]
   public enum WiaItemTypeFlags
   {
      Removed = -2147483648,
      Mask = -2146435073,
      Free = 0,
      Image = 1,
      File = 2,
      Analyze = 16,
      Audio = 32,
      Device = 64,
      Deleted = 128,
      Burst = 2048,
      Disconnected = 256,
      HorizontalPanorama = 512,
      VerticalPanorama = 1024,
      Storage = 4096,
      Transfer = 8192,
      Generated = 16384,
      HasAttachments = 32768,
      Root = 8,
      Video = 65536,
      Folder = 4,
      Document = 262144,
      ProgrammableDataSource = 524288,
   }

   /// <summary>
   /// Shares names and numbers 0 to 3 with WiaScannerItemRotation, so casting through int maps each
   /// member to the member of the same name.
   /// </summary>
   public enum WiaOrientation : int
   {
      Portrait = 0,
      Landscape = 1,
      Rotate180 = 2,
      Rotate270 = 3,
   }

   public enum WiaPageSizeMode
   {
      A4 = 0,
      Letter = 1,
      Custom = 2,
      Auto = 100,
      CustomBase = 32768,
   }

   public enum WiaPowerMode : int
   {
      Line = 1,
      Battery = 2,
   }

   public enum WiaPreviewControlMode : int
   {
      ShowPreview = 0,
      DontShowPreview = 1,
   }

   public enum WiaPreviewMode : int
   {
      FinalScan = 0,
      PreviewScan = 1,
   }

   public enum WiaPreviewType : int
   {
      AdvancedPreview = 0,
      BasicPreview = 1,
   }

   [Flags]
   public enum WiaPropertyAttributesFlags : int
   {
      None = 8,
      Read = 1,
      Write = 2,
      ReadWrite = 3,
      Range = 16,
      List = 32,
      Flag = 64,
      Cashable = 65536,
   }

   /// <summary>
   /// Identifiers fall in numeric bands. DeviceInfo members use 2 to 17, device time and status use
   /// 1026 to 1028, and camera device members use 2050 to 2092. Scanner device members mostly use
   /// 3074 to 3115, with ScannerItem members at 3104 to 3111 inside that band. File and video
   /// devices use 3330 and 3586 to 3588, and Item members use 4098 to 4129. Camera items use 5122
   /// to 5130, and scanner item members use 6146 to 6169. ScannerDeviceOrientation (6156) sits
   /// inside that last band.
   /// </summary>
   public enum WiaPropertyId
   {
      None = 0,
      DeviceTime = 1028,
      DeviceConnectStatus = 1027,
      DeviceFirmwareVersion = 1026,
      CameraDevicePicturesTaken = 2050,
      CameraDevicePicturesRemaining = 2051,
      CameraDeviceExposureMode = 2052,
      CameraDeviceExposureComp = 2053,
      CameraDeviceExposureTime = 2054,
      CameraDeviceFNumber = 2055,
      CameraDeviceFlashMode = 2056,
      CameraDeviceFocusMode = 2057,
      CameraDeviceManualDist = 2058,
      CameraDeviceZoomPosition = 2059,
      CameraDevicePanPosition = 2060,
      CameraDeviceTiltPosition = 2061,
      CameraDeviceTimerMode = 2062,
      CameraDeviceTimerValue = 2063,
      CameraDevicePowerMode = 2064,
      CameraDeviceBatteryStatus = 2065,
      CameraDeviceThumbWidth = 2066,
      CameraDeviceThumbHeight = 2067,
      CameraDevicePictWidth = 2068,
      CameraDevicePictHeight = 2069,
      CameraDeviceDimention = 2070,
      CameraDeviceCompressionSetting = 2071,
      CameraDeviceFocusMetering = 2072,
      CameraDeviceTimelapseInterval = 2073,
      CameraDeviceTimelapseNumber = 2074,
      CameraDeviceBurstInterval = 2075,
      CameraDeviceBurstNumber = 2076,
      CameraDeviceEffectMode = 2077,
      CameraDeviceDigitalZoom = 2078,
      CameraDeviceSharpness = 2079,
      CameraDeviceContrast = 2080,
      CameraDeviceCaptureMode = 2081,
      CameraDeviceCaptureDelay = 2082,
      CameraDeviceExposureIndex = 2083,
      CameraDeviceExposureMeteringMode = 2084,
      CameraDeviceFocusMeteringMode = 2085,
      CameraDeviceFocusDistance = 2086,
      CameraDeviceFocalLength = 2087,
      CameraDeviceRGBGain = 2088,
      CameraDeviceWhiteBalance = 2089,
      CameraDeviceUploadURL = 2090,
      CameraDeviceArtist = 2091,
      CameraDeviceCopyrightInfo = 2092,
      ScannerDeviceDeviceId = 3114,
      ScannerDeviceServiceId = 3113,
      ScannerDeviceUserName = 3112,
      ScannerDeviceGlobalIdentity = 3115,
      ScannerDeviceDocumentHandlingCapabilities = 3086,
      ScannerDeviceDocumentHandlingStatus = 3087,
      ScannerDeviceDocumentHandlingSelect = 3088,
      ScannerDeviceFilterSelect = 3083,
      ScannerDeviceDitherPatternData = 3085,
      ScannerDeviceDitherSelect = 3084,
      ScannerDevicePadColor = 3082,
      ScannerDevicePlatenColor = 3081,
      ScannerDeviceHorizontalBedRegistration = 3079,
      ScannerDeviceVerticalBedRegistration = 3080,
      ScannerDeviceSheetFeederRegistration = 3078,
      ScannerDeviceHorizontalBedSize = 3074,
      ScannerDeviceHorizontalSheetFeedSize = 3076,
      ScannerDeviceVerticalBedSize = 3075,
      ScannerDeviceVerticalSheetFeedSize = 3077,
      ScannerDeviceOpticalXRes = 3090,
      ScannerDeviceOpticalYRes = 3091,
      ScannerDeviceEndorserCharacters = 3092,
      ScannerDeviceEndorserString = 3093,
      ScannerDeviceScanAheadPages = 3094,
      ScannerDeviceMaxScanTime = 3095,
      ScannerDevicePages = 3096,
      ScannerDevicePageSize = 3097,
      ScannerDevicePageWidth = 3098,
      ScannerDevicePageHeight = 3099,
      ScannerDeviceOrientation = 6156,
      ScannerDeviceTransparency = 3101,
      ScannerDeviceTransparencySelect = 3102,
      ScannerDevicePreview = 3100,
      ScannerDeviceShowPreviewControl = 3103,
      ScannerItemFilmNodeName = 4129,
      ScannerItemFilmScanMode = 3104,
      ScannerItemLamp = 3105,
      ScannerItemLampAutoOff = 3106,
      ScannerItemAutoDeskew = 3107,
      ScannerItemDeskewX = 6162,
      ScannerItemDeskewY = 6163,
      ScannerItemMaxHorizontalSize = 6165,
      ScannerItemMaxVerticalSize = 6166,
      ScannerItemMinHorizontalSize = 6167,
      ScannerItemMinVerticalSize = 6168,
      ScannerItemSegmentation = 6164,
      ScannerItemTransferCapabilities = 6169,
      ScannerItemSupportsChildItemCreation = 3108,
      ScannerItemXScaling = 3109,
      ScannerItemYScaling = 3110,
      ScannerItemPreviewType = 3111,
      ScannerItemXExtent = 6151,
      ScannerItemYExtent = 6152,
      ScannerItemYPos = 6150,
      ScannerItemXPos = 6149,
      ScannerItemYRes = 6148,
      ScannerItemXRes = 6147,
      ScannerItemCurIntent = 6146,
      ScannerItemPhotometricInterp = 6153,
      ScannerItemBrightness = 6154,
      ScannerItemContrast = 6155,
      ScannerItemRotation = 6157,
      ScannerItemMirror = 6158,
      ScannerItemThreshold = 6159,
      ScannerItemInvert = 6160,
      ScannerItemWarmUpTime = 6161,
      CameraItemThumbnail = 5122,
      CameraItemThumbWidth = 5123,
      CameraItemThumbHeight = 5124,
      CameraItemAudioAvailable = 5125,
      CameraItemAudioDataFormat = 5126,
      CameraItemAudioData = 5127,
      CameraItemNumberOfPicturesPerRow = 5128,
      CameraItemSequence = 5129,
      CameraItemTimedelay = 5130,
      VideoDeviceLastPictureTaken = 3586,
      VideoDeviceImagesDirectory = 3587,
      VideoDeviceDShowDevicePath = 3588,
      FileDeviceMountPoint = 3330,
      ItemName = 4098,
      ItemFullItemName = 4099,
      ItemTime = 4100,
      ItemFlags = 4101,
      ItemAccessRights = 4102,
      ItemDatatype = 4103,
      ItemDepth = 4104,
      ItemTymed = 4108,
      ItemFormat = 4106,
      ItemPreferredFormat = 4105,
      ItemCompression = 4107,
      ItemBitsPerChannel = 4110,
      ItemChannelsPerPixel = 4109,
      ItemPlanar = 4111,
      ItemPixelsPerLine = 4112,
      ItemBytesPerLine = 4113,
      ItemNumberOfLines = 4114,
      ItemGammaCurves = 4115,
      ItemSize = 4116,
      ItemColorProfile = 4117,
      ItemBufferSize = 4118,
      ItemRegionType = 4119,
      ItemIcmProfileName = 4120,
      ItemAppColorMapping = 4121,
      ItemPropStreamCompatId = 4122,
      ItemFilenameExtension = 4123,
      ItemSuppressPropertyPage = 4124,
      ItemCategory = 4125,
      ItemsStored = 4127,
      ItemRawBitsPerChannel = 4128,
      ItemUploadItemSize = 4126,
      DeviceInfoDevId = 2,
      DeviceInfoVendDesc = 3,
      DeviceInfoDevDesc = 4,
      DeviceInfoDevType = 5,
      DeviceInfoPortName = 6,
      DeviceInfoDevName = 7,
      DeviceInfoServerName = 8,
      DeviceInfoRemoteDevId = 9,
      DeviceInfoUIClsid = 10,
      DeviceInfoHwConfig = 11,
      DeviceInfoBaudRate = 12,
      DeviceInfoStiGenCapabilities = 13,
      DeviceInfoWiaVersion = 14,
      DeviceInfoDriverVersion = 15,
      DeviceInfoPnpId = 16,
      DeviceInfoStiDriverVersion = 17,
   }

   /// <summary>
   /// The numbering is reversed relative to the names: White1 is 0, so
   /// default(WiaScannerItemPhotometricMode) is White1.
   /// </summary>
   public enum WiaScannerItemPhotometricMode : int
   {
      White0 = 1,
      White1 = 0,
   }

   public enum WiaScannerItemRotation : int
   {
      Portrait = 0,
      Landscape = 1,
      Rotate180 = 2,
      Rotate270 = 3,
   }

   [Flags]
   public enum WiaScannerItemTransferCapabilitiesMode : int
   {
      SingleScan = 1,
   }

   public enum WiaScannerLampMode : int
   {
      On = 0,
      Off = 1,
   }

   [Flags]
   public enum WiaScanningModeFlags : int
   {
      None = 0,
      Flatbed = 2,
      Feeder = 1,
      Duplex = 4,
      FrontFirst = 8,
      BackFirst = 16,
      FrontOnly = 32,
      BackOnly = 64,
      NextPage = 128,
      Prefeed = 256,
      AutoAdvance = 512,
      AdvancedDuplex = 1024,
   }

   [Flags]
   public enum WiaSelectSourceFlags : int
   {
      None = 0,
      NoDefault = 1,
   }

   public enum WiaSuppressPropertyPageMode
   {
      ScannerItemGeneral = 1,
      CameraItemGeneral = 2,
   }

   /// <summary>
   /// Not marked Flags, yet its nonzero values 2 and 128 are distinct bits. None (0) is the
   /// default.
   /// </summary>
   public enum WiaTransferMode : int
   {
      None = 0,
      File = 2,
      Memory = 128,
   }

   /// <summary>
   /// The base type is held in the low 12 bits (TypeMask, 4095), and Vector, Array and ByRef are
   /// modifier bits above it. Example: Vector | I4 is 4099, and 4099 &amp; TypeMask gives 3, which
   /// is I4. Most members below 4096 are sequential numbers rather than bits, so only the modifiers
   /// should be combined with OR.
   /// </summary>
   [Flags]
   public enum WiaVariableTypes : int
   {
      Empty = 0,
      Null = 1,
      I2 = 2,
      I4 = 3,
      R4 = 4,
      R8 = 5,
      Cy = 6,
      Date = 7,
      Bstr = 8,
      Dispatch = 9,
      Error = 10,
      Bool = 11,
      Variant = 12,
      Unknown = 13,
      Decimal = 14,
      I1 = 16,
      UI1 = 17,
      UI2 = 18,
      UI4 = 19,
      I8 = 20,
      UI8 = 21,
      Int = 22,
      UInt = 23,
      Void = 24,
      HResult = 25,
      Ptr = 26,
      SafeArray = 27,
      CArray = 28,
      UserDefined = 29,
      Lpstr = 30,
      Lpwstr = 31,
      Record = 36,
      IntPtr = 37,
      UIntPtr = 38,
      FileTime = 64,
      Blob = 65,
      Stream = 66,
      Storage = 67,
      StreamedObject = 68,
      StoredObject = 69,
      BlobObject = 70,
      CF = 71,
      Clsid = 72,
      VersionedStream = 73,
      /// <summary>
      /// BstrBlob, IllegalMasked and TypeMask all equal 4095. ToString and GetName may return any
      /// of these names for that value, so compare numbers rather than name strings.
      /// </summary>
      BstrBlob = 4095,
      Vector = 4096,
      Array = 8192,
      ByRef = 16384,
      Reserved = 32768,
      Illegal = 65535,
      IllegalMasked = 4095,
      TypeMask = 4095,
   }

   /// <summary>
   /// Only 1 and 2 are named, so the default value 0 matches neither version.
   /// </summary>
   public enum WiaVersion
   {
      Version1 = 1,
      Version2 = 2,
   }

   public enum WiaVerticalBedRegistrationMode : int
   {
      Top = 0,
      Centered = 1,
      Bottom = 2,
   }

   public enum WiaWhiteBalanceMode : int
   {
      Manual = 1,
      Auto = 2,
      OnePushAuto = 3,
      Daylight = 4,
      Florescent = 5,
      Tungsten = 6,
      Flash = 7,
   }
}
