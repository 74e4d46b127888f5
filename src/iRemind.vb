' Reads the hardware identifier of a Windows CE device through KernelIoControl and turns it into a
' hex string. It also keeps the program's shared state: the reminders DataSet, the country
' settings, the keypad option and the five serial key parts. The reminders DataSet round-trips
' through reminds.xml together with its schema. The settings round-trip through config.xml, which
' LoadXMLFile creates from the current defaults when it is absent. LoadXMLFile passes the stored
' serial key and GetDeviceID to CGenericRegistration.IsKeyOK and sets ProductRegistered when that
' returns True.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Xml

Module modFunctions

    Private Const ERROR_NOT_SUPPORTED As Integer = 50
    Private Const ERROR_INSUFFICIENT_BUFFER As Integer = 122

    Declare Function KernelIoControl Lib "CoreDll.dll" (ByVal dwIoControlCode As Integer, _
                                ByVal lpInBuf As IntPtr, _
                                ByVal nInBufSize As Integer, _
                                ByVal lpOutBuf() As Byte, _
                                ByVal nOutBufSize As Integer, _
                                ByRef lpBytesReturned As Int32) As Boolean

    Private METHOD_BUFFERED As Integer = 0
    Private FILE_ANY_ACCESS As Integer = 0
    Private FILE_DEVICE_HAL As Integer = &H101

    ''' <summary>
    ''' Packs device type, access, function number 21 and method into one control code: &amp;H101 *
    ''' 65536 plus 21 * 4 gives &amp;H01010054.
    ''' </summary>
    Private IOCTL_HAL_GET_DEVICEID As Integer = _
        (FILE_DEVICE_HAL * 65536) Or (FILE_ANY_ACCESS * 16384) Or (21 * 4) Or METHOD_BUFFERED

    Public Function GetDeviceID() As String
        Dim success As Boolean
        Dim bytesReturned As Int32
        Dim outputBuffer() As Byte
        Dim presetOutBufferSize As Integer
        Dim presetId, presetIdSize, customId, customIdSize As Integer
        Dim errorCode As Integer
        Dim i As Integer

        ' The first four bytes carry the buffer size the call may use, here 20, which leaves room
        ' for the four header fields read at offsets 4 to 16.
        outputBuffer = New Byte(19) {}
        success = False

        presetOutBufferSize = outputBuffer.Length
        BitConverter.GetBytes(presetOutBufferSize).CopyTo(outputBuffer, 0)
        bytesReturned = 0

        ' Retries until the call succeeds; every failure either throws or grows the buffer, so the
        ' loop ends only by success or by an exception.
        Do While Not success
            success = KernelIoControl(IOCTL_HAL_GET_DEVICEID, _
                                      IntPtr.Zero, 0, outputBuffer, presetOutBufferSize, bytesReturned)
            If Not success Then
                errorCode = Marshal.GetLastWin32Error()
                Select Case errorCode
                    Case ERROR_NOT_SUPPORTED
                        Throw New NotSupportedException _
                            ("IOCTL_HAL_GET_DEVICEID is not supported on this device", New Win32Exception(errorCode))
                    Case ERROR_INSUFFICIENT_BUFFER
                        ' The needed size is taken from the first four bytes. ReDim makes that
                        ' value the last index, so the new buffer is one byte longer than it. The
                        ' size is then written back into the header for the retry.
                        presetOutBufferSize = BitConverter.ToInt32(outputBuffer, 0)
                        ReDim outputBuffer(presetOutBufferSize)
                        BitConverter.GetBytes(presetOutBufferSize).CopyTo(outputBuffer, 0)
                    Case Else
                        Throw New Win32Exception(errorCode, "Unexpected error")
                End Select
            End If
        Loop

        ' The two offsets and two lengths are byte positions inside outputBuffer itself, so the
        ' loops below index straight into it.
        presetId = BitConverter.ToInt32(outputBuffer, 4)
        presetIdSize = BitConverter.ToInt32(outputBuffer, 8)
        customId = BitConverter.ToInt32(outputBuffer, 12)
        customIdSize = BitConverter.ToInt32(outputBuffer, 16)

        Dim id As New StringBuilder()

        ' Each byte becomes two uppercase hex digits. For example, preset bytes 0A,FF and custom
        ' byte 01 give 0AFF-01. An empty range adds nothing, so only the dash remains.
        For i = presetId To (presetId + presetIdSize - 1)
            id.Append(String.Format("{0:X2}", outputBuffer(i)))
        Next

        id.Append("-")

        For i = customId To (customId + customIdSize - 1)
            id.Append(String.Format("{0:X2}", outputBuffer(i)))
        Next

        Return id.ToString()
    End Function
End Module

Module modCommon
    ''' <summary>
    ''' The shared reminders store: LoadExistingDB replaces it and SaveRemindsXML writes it, so it
    ''' must be set before saving.
    ''' </summary>
    Public dsReminds As DataSet
    Public Const c_ApplicationVersion As String = "0.1.0"

    Public Const gPending As String = "PENDING"
    Public Const gSent As String = "SENT"
    Public Const gMaxSMS As Integer = 30

    Public Const gREMINDS As String = "REMINDS"
    Public Const gSerialNo As String = "SerialNo"
    Public Const gDateTime As String = "DateTime"
    Public Const gPhone As String = "PhoneNo"
    Public Const gMessage As String = "Message"
    Public Const gStatus As String = "Status"

    Public CountryCode As String = "+65"
    Public Country As String = "Singapore"
    Public ProductRegistered As Boolean = False
    ''' <summary>
    ''' The five parts of the serial key, filled by splitting the stored key on dashes and rejoined
    ''' with dashes when saving.
    ''' </summary>
    Public keycode1 As String = ""
    Public keycode2 As String = ""
    Public keycode3 As String = ""
    Public keycode4 As String = ""
    Public keycode5 As String = ""

    Public Const cDBPath As String = "\Program Files\iRemind\reminds.xml"
    Public Const cConfigPath As String = "\Program Files\iRemind\config.xml"
    Public Const cIRemindSenderApp As String = "\Program Files\iRemindSender\iRemindSender.exe"

    Public Const elemSerialKey As String = "SerialKey"
    Public Const attrSerialKey As String = "key"
    Public Const elemCountryCode As String = "countryCode"
    Public Const attrCountryName As String = "country"
    Public Const elemAutokeypad As String = "Autokeypad"
    Public Const attrAutokeypad As String = "auto"
    Public AutoLoadKeypad As Boolean = True

    Public Sub SaveRemindsXML()
        ' Writing the schema along with the data lets LoadExistingDB rebuild the tables and column
        ' types through ReadSchema.
        Dim fs As New System.Xml.XmlTextWriter(cDBPath, System.Text.Encoding.UTF8)

        dsReminds.WriteXml(fs, XmlWriteMode.WriteSchema)

        fs.Close()
    End Sub

    Public Sub LoadExistingDB()
        ' Reads straight from cDBPath, so the file must already exist; the previous DataSet is
        ' discarded, not merged.
        Dim fs As New System.Xml.XmlTextReader(cDBPath)

        dsReminds = New DataSet
        dsReminds.ReadXml(fs, XmlReadMode.ReadSchema)

        fs.Close()
    End Sub

    Public Function LoadXMLFile() As Boolean
        Dim elemName As String
        Dim configReader As XmlTextReader
        Dim devicekey As String

        ' A missing config is written from the current defaults first, so a first run yields +65,
        ' Singapore, AutoLoadKeypad True and an empty key.
        configReader = New XmlTextReader(cConfigPath)

        If Not File.Exists(cConfigPath) Then
            SaveXMLFile()
        End If

        configReader.WhitespaceHandling = WhitespaceHandling.None
        configReader.MoveToContent()

        ' Walks every node and acts only on the three element names that SaveXMLFile writes; all
        ' other nodes fall through.
        Do While configReader.Read()
            elemName = configReader.Name
            Select Case elemName

                Case elemCountryCode
                    configReader.MoveToContent()
                    If configReader.HasAttributes Then
                        Country = configReader.GetAttribute(attrCountryName)
                    End If
                    ' Trimming keeps surrounding whitespace out of the stored country code.
                    CountryCode = configReader.ReadString().Trim()

                Case elemSerialKey
                    configReader.MoveToAttribute(attrSerialKey)
                    If configReader.HasAttributes Then

                        devicekey = configReader.GetAttribute(attrSerialKey)
                        ' A key needs at least five dash-separated parts, or the indexing below
                        ' throws. The default empty key is saved as four dashes and splits into
                        ' five empty parts.
                        Dim keycodes() As String = devicekey.Split("-"c)
                        keycode1 = keycodes(0)
                        keycode2 = keycodes(1)
                        keycode3 = keycodes(2)
                        keycode4 = keycodes(3)
                        keycode5 = keycodes(4)

                        Dim genkey As New CGenericRegistration

                        ' The parts are joined without dashes and checked against this device's
                        ' ID. ProductRegistered only ever becomes True here and is never reset by
                        ' this method.
                        If genkey.IsKeyOK(keycode1 + keycode2 + keycode3 + keycode4 + keycode5, GetDeviceID) Then
                            ProductRegistered = True
                        End If
                    End If

                Case elemAutokeypad
                    configReader.MoveToAttribute(attrAutokeypad)
                    If configReader.HasAttributes Then
                        ' Parses the True or False text that SaveXMLFile writes with
                        ' Boolean.ToString.
                        AutoLoadKeypad = CType(configReader.GetAttribute(attrAutokeypad), Boolean)
                    End If


            End Select
        Loop

        configReader.Close()
    End Function

    Public Sub DeleteXMLFile()
        ' After deletion, the next LoadXMLFile recreates the file from whatever values are then in
        ' memory.
        If File.Exists(cConfigPath) Then
            File.Delete(cConfigPath)
        End If
    End Sub

    ' Create Configuration XML
    Public Sub SaveXMLFile()
        ' Overwrites the file with root iRemind holding, for example, <SerialKey key="a-b-c-d-e"
        ' />, <countryCode country="Singapore">+65</countryCode> and <Autokeypad auto="True" />,
        ' in ASCII encoding.
        Dim configWriter As New XmlTextWriter(cConfigPath, System.Text.Encoding.ASCII)

        With configWriter
            .WriteStartDocument()

            .WriteStartElement("iRemind")
            
            .WriteStartElement(elemSerialKey)
            .WriteAttributeString(attrSerialKey, keycode1 + "-" + keycode2 + "-" + keycode3 + "-" + keycode4 + "-" + keycode5)
            .WriteEndElement()
            
            .WriteStartElement(elemCountryCode)
            .WriteAttributeString(attrCountryName, Country)
            .WriteString(CountryCode)
            .WriteEndElement()

            .WriteStartElement(elemAutokeypad)
            .WriteAttributeString(attrAutokeypad, AutoLoadKeypad.ToString)
            .WriteEndElement()

            configWriter.WriteEndElement()
            configWriter.WriteEndDocument()
            configWriter.Close()
        End With

    End Sub
End Module
