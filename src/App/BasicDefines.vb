''' <summary>
''' Three modules hold shared string constants: the application name, version text and timestamp
''' format, three header key names, and two resource names.
''' </summary>
Module BasicDefines
    Public Const APP_VERSION As String = "001000000"
    Public Const APP_NAME As String = "daliConfig"
    ''' <summary>
    ''' HH gives 24-hour time; MM is month and mm is minutes.
    ''' </summary>
    Public Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
End Module

Module BasicHeaders
    Public Const BASIC_HEADER_ITEMCREATIONDATE As String = "ITEM_CREATION_DATE"
    Public Const BASIC_HEADER_ITEMLASTUPDATE As String = "ITEM_LAST_UPDATE"
    Public Const BASIC_HEADER_SECUREKEY As String = "SECURE_KEY"
End Module

Module BasicResource
    Public Const RESOURCE_IMAGE_NOT_FOUND As String = "noImage"
    Public Const RESOURCE_SYSTEM_DEFAULT As String = "noIco"
End Module
