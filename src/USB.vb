Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32.SafeHandles
Imports System.ComponentModel
Imports System.Text


Module USB

    'Structures needed by functions
    Public Structure SP_DEVINFO_DATA
        Public cbSize As UInt32
        Public ClassGuid As System.Guid
        Public DevInst As UInt32
        Public Reserved As IntPtr
    End Structure

    ''' <summary>
    ''' The two-character DevicePath only gives the managed structure a fixed size. The real path is
    ''' read straight from unmanaged memory after the 4-byte cbSize.
    ''' </summary>
    Public Structure SP_DEVICE_INTERFACE_DETAIL_DATA
        Public cbSize As UInt32
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public DevicePath() As Char
    End Structure

    Public Structure SP_DEVICE_INTERFACE_DATA
        Public cbSize As UInt32
        Public InterfaceClassGuid As Guid
        Public Flags As UInt32
        Public Reserved As IntPtr
    End Structure

    ''' <summary>
    ''' The filter carries no device name, so a one-character dbcc_name is enough.
    ''' </summary>
    Public Structure DEV_BROADCAST_DEVICEINTERFACE
        Dim dbcc_size As UInt32
        Dim dbcc_devicetype As UInt32
        Dim dbcc_reserved As UInt32
        Dim dbcc_classguid As Guid
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public dbcc_name() As Char
    End Structure

    'For setupapi.dll, which is used to get the DevicePath
    <DllImport("setupapi.dll", EntryPoint:="SetupDiGetClassDevs", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function SetupDiGetClassDevs(ByRef ClassGuid As Guid, ByVal Enumerator As IntPtr, ByVal hwndParent As IntPtr, ByVal Flags As UInt32) As IntPtr
    End Function
    <DllImport("setupapi.dll", EntryPoint:="SetupDiEnumDeviceInterfaces", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function SetupDiEnumDeviceInterfaces(ByVal DeviceInfoSet As IntPtr, ByVal DeviceInfoData As IntPtr, ByRef InterfaceClassGuid As Guid, ByVal MemberIndex As UInt32, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean
    End Function
    <DllImport("setupapi.dll", EntryPoint:="SetupDiDestroyDeviceInfoList", CharSet:=CharSet.Unicode, SetLastError:=True)> _
Public Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As IntPtr) As Boolean
    End Function
    <DllImport("setupapi.dll", EntryPoint:="SetupDiEnumDeviceInfo", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function SetupDiEnumDeviceInfo(ByVal DeviceInfoSet As IntPtr, ByVal MemberIndex As UInt32, ByRef DeviceInfoData As SP_DEVINFO_DATA) As Boolean
    End Function
    <DllImport("setupapi.dll", EntryPoint:="SetupDiGetDeviceRegistryProperty", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function SetupDiGetDeviceRegistryProperty(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, ByVal dwProperty As UInt32, ByRef PropertyRegDataType As UInt32, ByVal PropertyBuffer As IntPtr, ByVal PropertyBufferSize As UInt32, ByRef RequiredSize As UInt32) As Boolean
    End Function
    ''' <summary>
    ''' This overload takes RequiredSize by reference and is used for the size query. The one below
    ''' takes an IntPtr, so IntPtr.Zero can be passed when the size is not wanted.
    ''' </summary>
    <DllImport("setupapi.dll", EntryPoint:="SetupDiGetDeviceInterfaceDetail", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function SetupDiGetDeviceInterfaceDetail(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByVal DeviceInterfaceDetailData As IntPtr, ByVal DeviceInterfaceDetailDataSize As UInt32, ByRef RequiredSize As UInt32, ByVal DeviceInfoData As IntPtr) As Boolean
    End Function
    <DllImport("setupapi.dll", EntryPoint:="SetupDiGetDeviceInterfaceDetail", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function SetupDiGetDeviceInterfaceDetail(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByVal DeviceInterfaceDetailData As IntPtr, ByVal DeviceInterfaceDetailDataSize As UInt32, ByVal RequiredSize As IntPtr, ByVal DeviceInfoData As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll", EntryPoint:="RegisterDeviceNotification", CharSet:=CharSet.Unicode, SetLastError:=True)> _
Public Function RegisterDeviceNotification(ByVal hRecipient As IntPtr, ByVal NotificationFilter As IntPtr, ByVal Flags As UInt32) As IntPtr
    End Function

    'For Win32 API calls
    <DllImport("kernel32.dll", EntryPoint:="CreateFile", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function CreateFile(ByVal FileName As String, ByVal dwDesiredAccess As UInt32, ByVal dwShareMode As UInt32, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As UInt32, ByVal dwFlagsAndAttributes As UInt32, ByVal hTemplateFile As IntPtr) As SafeFileHandle
    End Function
    <DllImport("kernel32.dll", EntryPoint:="WriteFile", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function WriteFile(ByVal hFile As SafeFileHandle, ByVal Buffer() As Byte, ByVal nNumberOfBytesToWrite As UInt32, ByRef lpNumberOfBytesWritten As UInt32, ByVal lpOverlapped As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' Takes a raw pointer; ReadFileManagedBuffer wraps it with a managed byte array.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="ReadFile", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function ReadFile(ByVal hFile As SafeFileHandle, ByVal lpBuffer As IntPtr, ByVal nNumberOfBytesToRead As UInt32, ByRef lpNumberOfBytesRead As UInt32, ByVal lpOverlapped As IntPtr) As Boolean
    End Function

    'For hid.dll
    <DllImport("hid.dll", EntryPoint:="HidD_GetSerialNumberString", SetLastError:=True)> _
Public Function HidD_GetSerialNumberString(<[In]()> ByVal HidDeviceObject As SafeFileHandle, ByVal Buffer As IntPtr, ByVal BufferLength As UInt32) As Boolean
    End Function

    <DllImport("hid.dll", EntryPoint:="HidD_GetManufacturerString", SetLastError:=True)> _
Public Function HidD_GetManufacturerString(<[In]()> ByVal HidDeviceObject As SafeFileHandle, ByVal Buffer As IntPtr, ByVal BufferLength As UInt32) As Boolean
    End Function
    <DllImport("hid.dll", EntryPoint:="HidD_GetProductString", SetLastError:=True)> _
Public Function HidD_GetProductString(<[In]()> ByVal HidDeviceObject As SafeFileHandle, ByVal Buffer As IntPtr, ByVal BufferLength As UInt32) As Boolean
    End Function

    ''' <summary>
    ''' USB_cb is a structure, so its fields must be changed through USB_cb itself. Copying it to a
    ''' local copies the flags, and later changes to the copy would not reach the worker.
    ''' </summary>
    Public USB_cb As USB_CONTROL_BLOCK

    Public Structure USB_CONTROL_BLOCK
        Dim DevicePath As String
        Dim Status As Boolean
        Dim ReadHandleToUSBDevice As SafeFileHandle
        Dim WriteHandleToUSBDevice As SafeFileHandle

        Dim AttachedState As Boolean                      'Need to track the last attached state in order to generate connection and disconnection messages
        Dim AttachedButBroken As Boolean                  'Need a way to track that the device is partially connected, ie, something is wrong.  Otherwise the program may think the device is totally attached when it is only partially attached.  Leave this variable for legacy support to older firmware that did not include serial numbers.
        Dim strSerialNumber As String                     'To store the serial number string. This is useful if the application is unplugged and plugged back in, Windows may assign a different com port number, but the serial number will remain the same.
    End Structure

    ' Constanti e variabili usati per poter interagire con USB
    Public Const DIGCF_PRESENT As UInt32 = &H2UI
    Public Const DIGCF_DEVICEINTERFACE As UInt32 = &H10UI
    Public Const FILE_ATTRIBUTE_NORMAL As Int16 = 128
    Public Const INVALID_HANDLE_VALUE As Int16 = -1
    Public Const GENERIC_READ As UInt32 = &H80000000UI
    Public Const GENERIC_WRITE As UInt32 = &H40000000UI
    Public Const CREATE_NEW As UInt32 = 1UI
    Public Const CREATE_ALWAYS As UInt32 = 2UI
    Public Const OPEN_EXISTING As UInt32 = 3UI
    Public Const FILE_SHARE_READ As UInt32 = &H1UI
    Public Const FILE_SHARE_WRITE As UInt32 = &H2UI
    Public Const WM_DEVICECHANGE As UInt32 = &H219UI
    Public Const DBT_DEVICEARRIVAL As UInt32 = &H8000UI
    Public Const DBT_DEVICEREMOVEPENDING As UInt32 = &H8003UI
    Public Const DBT_DEVICEREMOVECOMPLETE As UInt32 = &H8004UI
    Public Const DBT_CONFIGCHANGED As UInt32 = &H18UI
    Public Const DBT_DEVTYP_DEVICEINTERFACE As UInt32 = 5UI
    Public Const DEVICE_NOTIFY_WINDOW_HANDLE As UInt32 = &H0UI
    Public Const ERROR_SUCCESS As UInt32 = 0UI
    Public Const ERROR_NO_MORE_ITEMS As UInt32 = 259UI
    Public Const SPDRP_HARDWAREID As UInt32 = 1UI
    ''' <summary>
    ''' Must be assigned before Init_USB.
    ''' </summary>
    Public InterfaceClassGuid As Guid

    Public DetailedInterfaceDataStructure As SP_DEVICE_INTERFACE_DETAIL_DATA

    ''' <summary>
    ''' Registers the form for device-change messages and opens the board if it is already plugged
    ''' in. It then starts the worker in every case. InterfaceClassGuid must be set before the call,
    ''' since both the filter and the search use it.
    ''' </summary>
    Public Sub Init_USB(ByVal RecipientForm As Form, ByVal ReadWriteThread As BackgroundWorker)
        ' Routine di inizializzazione per USB

        Dim DeviceNotificationFilter As New DEV_BROADCAST_DEVICEINTERFACE
        'Fill in the data structure that tells Windows what kind of device notifications we are interested in receiving (in this case, just the notifications for this specific HID device)
        DeviceNotificationFilter.dbcc_devicetype = DBT_DEVTYP_DEVICEINTERFACE
        ' dbcc_size must equal the marshalled size of the structure, including the one-character
        ' name.
        DeviceNotificationFilter.dbcc_size = Marshal.SizeOf(DeviceNotificationFilter)
        DeviceNotificationFilter.dbcc_reserved = 0
        DeviceNotificationFilter.dbcc_classguid = InterfaceClassGuid

        Dim NotificationFilterHandle As IntPtr = IntPtr.Zero

        'Allocate memory for the DeviceNotificationFilter, and store a pointer to the location in memory.
        NotificationFilterHandle = Marshal.AllocHGlobal(Marshal.SizeOf(DeviceNotificationFilter))

        'Copy the DeviceNotificationFilter structure to the unmanaged memory pointed to by NotificationFilterHandle
        Marshal.StructureToPtr(DeviceNotificationFilter, NotificationFilterHandle, False)
        ' La prima volta cerco se c'e'
        RegisterDeviceNotification(RecipientForm.Handle, NotificationFilterHandle, DEVICE_NOTIFY_WINDOW_HANDLE)
        ' The filter is only read during RegisterDeviceNotification, so it is released right away.
        Marshal.FreeHGlobal(NotificationFilterHandle)

        If CheckIfPresentAndGetUSBDevicePath() Then
            ' Writing and reading use separate handles. Both share read and write access, so the
            ' second CreateFile can open while the first handle is held.
            USB_cb.WriteHandleToUSBDevice = CreateFile(USB_cb.DevicePath, GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, 0, IntPtr.Zero)
            ' GetLastWin32Error must be read right after each CreateFile, before another P/Invoke
            ' call replaces the value.
            Dim WriteLastError As UInt32 = Marshal.GetLastWin32Error()

            USB_cb.ReadHandleToUSBDevice = CreateFile(USB_cb.DevicePath, GENERIC_READ, FILE_SHARE_READ Or FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, 0, IntPtr.Zero)
            Dim ReadLastError As UInt32 = Marshal.GetLastWin32Error()

            ' Success is judged from both error codes. If only one handle opened, it is closed
            ' below and the device is marked broken.
            If WriteLastError = ERROR_SUCCESS And ReadLastError = ERROR_SUCCESS Then 'Both read and write handles opened up fine, we should be good to communicate with the USB device with these file handles
                USB_cb.AttachedState = True        'Update the AttachedState variable.  The other parts of the program will check for this variable and will know that the application is properly communicating with the USB device
                USB_cb.AttachedButBroken = False
                ' Leggo il serial number 
                Dim BufferLength As Integer = 255
                Dim AttachedDeviceSerialNumber As IntPtr = IntPtr.Zero
                ' 255 bytes hold 127 wide characters, which is a serial number of up to 126
                ' characters plus the terminating null.
                AttachedDeviceSerialNumber = Marshal.AllocHGlobal(BufferLength)
                If HidD_GetSerialNumberString(USB_cb.ReadHandleToUSBDevice, AttachedDeviceSerialNumber, BufferLength) Then
                    ' PtrToStringAuto reads the buffer as Unicode on Windows and stops at the
                    ' first null.
                    USB_cb.strSerialNumber = Marshal.PtrToStringAuto(AttachedDeviceSerialNumber)
                Else
                    ' On failure strSerialNumber keeps its previous value.
                    ReadLastError = Marshal.GetLastWin32Error()
                End If
                Marshal.FreeHGlobal(AttachedDeviceSerialNumber)
            Else
                'Something went wrong, so assume the endpoint is NOT attached.  Next time WM_DEVICECHANGE 
                'gets called, the WndProc will check again if the expected VID/PID is connected.
                USB_cb.AttachedState = False
                ' The broken flag makes WndProc_USB retry the open on the next device-change
                ' message.
                USB_cb.AttachedButBroken = True

                'Close the handles if they were actually opened.
                If WriteLastError = ERROR_SUCCESS Then USB_cb.WriteHandleToUSBDevice.Close()
                If ReadLastError = ERROR_SUCCESS Then USB_cb.ReadHandleToUSBDevice.Close()
            End If
        End If

        'Start the WORKER thread.  This is the thread that performs all
        'the USB bulk read and bulk write transfers.
        ReadWriteThread.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Enumerates present interfaces of InterfaceClassGuid and returns True if any first hardware
    ''' ID contains the VID/PID string. Every match overwrites USB_cb.DevicePath, so with several
    ''' boards the last one enumerated wins. Any exception returns whatever was found up to that
    ''' point.
    ''' </summary>
    Public Function CheckIfPresentAndGetUSBDevicePath() As Boolean
        ' Ritorna True se trovo il device
        Dim Found As Boolean = False
        Try
            'NOTES:
            'Currently only works to detect a single instance of the device.  It can be modified to detect multiple
            'instances.
            Dim InterfaceDataStructure As New SP_DEVICE_INTERFACE_DATA
            Dim pInterfaceDetailDataStructure As New SP_DEVICE_INTERFACE_DETAIL_DATA

            Dim StructureDeviceInfoData As New SP_DEVINFO_DATA

            Dim MemberIndex As UInt32 = 0
            Dim PropertyRegDataType As UInt32 = 0
            Dim Length As UInt32 = 0
            Dim BytesReturned As UInt32 = 0
            Dim DetailDataSize As UInt32 = 0
            Dim DeviceInfoSet As IntPtr = IntPtr.Zero
            Dim PropertyValueBuffer As IntPtr = IntPtr.Zero

            Dim ReturnBoolean As Boolean = False
            Dim ErrorStatus As UInt32 = 0
            Dim LoopCounter As UInt32 = 0
            Dim DeviceIDString As String 'We'll convert the buffer filled in by the API call to this string
            Dim DeviceIDToFind As String = "Vid_04d8&Pid_003f"

            '################# STEP 1 ####################
            '###
            '### First call to SetupDiGetClassDevs to get the DeviceInfoSet.  We'll use the DeviceInfoSet in subsequent calls
            '### In this case we have to provide the GUID of the interface class to access the correct data
            '###
            '#############################################

            DeviceInfoSet = SetupDiGetClassDevs(InterfaceClassGuid, IntPtr.Zero, IntPtr.Zero, (DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE))

            If (DeviceInfoSet <> IntPtr.Zero) Then
                'The API function call returned a value that is not NULL, this is
                'good and we should now be able to loop through the list
                'of devices and check each one to see if it is the one we want.
                'Keep in mind that this process only checks for one device
                'In this example code.  It can be modified to find more
                'than one instance of the device.

                '############# STEP 2 ####################
                '###
                '### Use an endless loop to go through the device info set
                '### contained in the "DeviceInfoSet" buffer that was filled
                '### in after the call to SetupDiGetClassDevs.  We exit out the
                '### loop only after checking every device in the list, or an
                '### error occurs.
                '###
                '#########################################

                Do
                    ' cbSize must be set before every call, or the API rejects the structure.
                    InterfaceDataStructure.cbSize = Marshal.SizeOf(InterfaceDataStructure)

                    If SetupDiEnumDeviceInterfaces(DeviceInfoSet, IntPtr.Zero, InterfaceClassGuid, MemberIndex, InterfaceDataStructure) Then   ' Passo InterfaceClassGUID
                        ErrorStatus = Marshal.GetLastWin32Error()

                        If ErrorStatus = ERROR_NO_MORE_ITEMS Then 'Did we reach the end of the list of matching devices in the DeviceInfoSet?
                            'Cleanup the old structure and get out of here.
                            SetupDiDestroyDeviceInfoList(DeviceInfoSet)
                            Return Found
                        Else
                            ' The same rule applies to SP_DEVINFO_DATA. MemberIndex serves both
                            ' the interface and the device info enumeration.
                            StructureDeviceInfoData.cbSize = Marshal.SizeOf(StructureDeviceInfoData)
                            'Now retrieve the hardware ID from the registry.  The hardware ID contains the VID and PID, which we will then
                            'check to see if it is the correct device or not.

                            'Initialize an appropriate SP_DEVINFO_DATA structure.  We'll use this to retrieve the information from the SetupDiEnumDeviceInfo function.
                            SetupDiEnumDeviceInfo(DeviceInfoSet, MemberIndex, StructureDeviceInfoData)

                            'First query for the size of the hardware ID, so we can know how big a buffer to allocate for the data.
                            SetupDiGetDeviceRegistryProperty(DeviceInfoSet, StructureDeviceInfoData, SPDRP_HARDWAREID, PropertyRegDataType, IntPtr.Zero, 0, Length)

                            'Allocate a buffer for  the hardware ID.
                            PropertyValueBuffer = Marshal.AllocHGlobal(CType(Length, IntPtr))

                            'Retrieve the hardware IDs for the current device info node.  The hardware ID is the VID/PID
                            SetupDiGetDeviceRegistryProperty(DeviceInfoSet, _
                                                             StructureDeviceInfoData, _
                                                             SPDRP_HARDWAREID, _
                                                             PropertyRegDataType, _
                                                             PropertyValueBuffer, _
                                                             Length, _
                                                             BytesReturned)
                            ErrorStatus = Marshal.GetLastWin32Error()

                            'Now check if the hardware ID we are looking for exists in this buffer or not.
                            '(SetupDiGetDeviceRegistryProperty() retrieves a list of hardware IDs).
                            'In this example, we'll convert the returned data (byte array) to a string, so that we can do string
                            'comparisons with the desired hardware ID (once converted to a string).
                            DeviceIDString = Marshal.PtrToStringUni(PropertyValueBuffer)
                            ' PtrToStringUni stops at the first null, so only the first entry of
                            ' the hardware ID list is compared. The buffer can be freed here
                            ' because the string is a managed copy.
                            Marshal.FreeHGlobal(PropertyValueBuffer)

                            ' Both sides are lowered, so the match ignores case. It is a substring
                            ' test, so any hardware ID containing the VID/PID part matches,
                            ' whatever follows it.
                            DeviceIDString = DeviceIDString.ToLowerInvariant
                            DeviceIDToFind = DeviceIDToFind.ToLowerInvariant
                            ReturnBoolean = DeviceIDString.Contains(DeviceIDToFind)
                            'Do the string compare
                            If ReturnBoolean Then 'If the return value is true, then DeviceIDToFind was found within DeviceIDString
                                Found = True 'This sample code only looks for a single instance of the specified device.

                                'Now we can get some more detailed information.
                                pInterfaceDetailDataStructure.cbSize = Marshal.SizeOf(pInterfaceDetailDataStructure)

                                'Now call SetupDiGetDeviceInterfaceDetail() the first time to get the size that the detailed data structure
                                '"pInterfaceDetailDataStructure" needs to be set as.
                                SetupDiGetDeviceInterfaceDetail(DeviceInfoSet, InterfaceDataStructure, IntPtr.Zero, 0, DetailDataSize, IntPtr.Zero)

                                'Allocate memory for the SP_DEVICE_INTERFACE_DETAIL_DATA structure using the returned buffer size.
                                Dim pDetailDataBuffer As IntPtr = IntPtr.Zero
                                ' DetailDataSize comes from the first call, which passes no buffer
                                ' and only reports the size needed for the header plus the path.
                                pDetailDataBuffer = Marshal.AllocHGlobal(CType(DetailDataSize, IntPtr))

                                'Store cbSize in the first bytes of the array, since that's what SetupDiGetDeviceInterfaceDetail() is looking for.  This data is sort of two concatenated structures smashed into one, where the first several bytes are one structure (fixed as 4 bytes actually, unlike sizeof() reporting 8 due to sizeof(DWORD) type padding)
                                'The rest of the data in the array is a null terminated string.
                                pInterfaceDetailDataStructure.cbSize = 6
                                ' The API reads only cbSize from this buffer before filling it.
                                ' The 6 set above replaces the Marshal.SizeOf value because the
                                ' API compares cbSize with its own header size, which is 6 in a
                                ' 32-bit process. The path follows the 4-byte cbSize.
                                Marshal.StructureToPtr(pInterfaceDetailDataStructure, pDetailDataBuffer, False)

                                'Now call SetupDiGetDeviceInterfaceDetail() a second time to receive the device path in the 
                                'structure buffer area that was allocated using the previously returned required buffer size (via the DetailDataSize parameter)

                                If (SetupDiGetDeviceInterfaceDetail(DeviceInfoSet, _
                                                                    InterfaceDataStructure, _
                                                                    pDetailDataBuffer, _
                                                                    DetailDataSize, _
                                                                    IntPtr.Zero, _
                                                                    IntPtr.Zero)) Then

                                    'At this point, pDetailDataBuffer was filled in with data.  Now parse the data out of the buffer.
                                    'We should have a valid device path at this point, if SetupDi...() returned TRUE
                                    'Move the pointer to point to just after the cbSize field in the SP_DEVICE_INTERFACE_DETAIL_DATA
                                    Dim pToDevicePath As IntPtr = CType(pDetailDataBuffer.ToInt64() + 4, IntPtr)

                                    'Now use Marshall.PtrToStringUni() to copy the remainder of the data into a managed string.
                                    USB_cb.DevicePath = Marshal.PtrToStringUni(pToDevicePath)

                                    'Free pDetailDataBuffer, which points to the SP_DEVICE_INTERFACE_DETAIL_DATA structure.
                                    'This memory was allocated with AllocHGlobal().  Therefore, it must be freed later using FreeHGlobal() (vs Marshal.FreeCoTaskMem() ).  FreeHGlobal() must be called exactly once for each corresponding AllocHGlobal() to prevent a memory leak.
                                    Marshal.FreeHGlobal(pDetailDataBuffer)

                                    USB_cb.Status = True
                                Else 'Else SetupDiGetDeviceInterfaceDetail (the second occurance) failed.  This could indicate that the DeviceInterfaceDetailDataSize buffer was not large enough.
                                    Dim DetailErrorStatus As UInt32 = Marshal.GetLastWin32Error()               'In this example, DetailDataSize was returned by SetupDiGetDeviceInterfaceDetail during the first occurance (and should therefore be large enough).

                                    'Free pDetailDataBuffer, which was allocated with AllocHGlobal().
                                    'AllocHGlobal requires FreeHGlobal be used.
                                    Marshal.FreeHGlobal(pDetailDataBuffer)
                                    ' Found is already True at this point, so the function can
                                    ' return True while DevicePath still holds an earlier value.
                                    ' Status tells that case apart.
                                    USB_cb.Status = False
                                    ' End of the if (the second occurance of SetupDiGetDeviceInterfaceDetail)
                                End If
                            End If ' Fine del caso che ho trovato il dispositivo


                            '###############STEP 4##################
                            '### In step 4, we increment the MemberIndex to point to the
                            '### next device in the device information set contained in
                            '### DeviceInfoSet.  When there are no more devices, then
                            '### SetupDiEnumDeviceInterfaces will fail and we exit
                            '### the loop.
                            '########################################
                            MemberIndex += 1
                            ' The counter bounds the loop at 10,000,000 interfaces in case the end
                            ' of the list is never reported.
                            LoopCounter += 1
                            If LoopCounter = 10000000 Then Exit Do
                        End If 'End of if (ErrorStatus == ERROR_NO_MORE_ITEMS)
                    Else 'Else the SetupDiEnumDeviceInterfaces API function failed
                        ' The normal end of the enumeration lands here.
                        ' SetupDiEnumDeviceInterfaces returns False once MemberIndex passes the
                        ' last interface, and the list is released before leaving.
                        ErrorStatus = Marshal.GetLastWin32Error()
                        SetupDiDestroyDeviceInfoList(DeviceInfoSet)
                        Exit Do 'Get out of the loop, since some unknown condition occured.
                    End If

                Loop While True      'End of do-while
            End If                                                      'End of (if (DeviceInfoSet != IntPtr.Zero)

            ' Reached after Exit Do, or when SetupDiGetClassDevs returned zero.
            Return Found
        Catch ex As Exception
            Return Found
        End Try
    End Function

    ' Questa funzione processa i messaggi da Windows
    '
    ' Inputs:
    '       <m> Windows message
    '
    ' Returns:
    ' Nothing
    '
    ' Side Effects:
    ' Se arriva un messaggio parte l'inizializzazione
    '
    ' WndProc_USB - This routine essentially listens to Windows messages (sent to this program) which are specifically asking the program
    ' to determine what is going on with USB devices (ie, new device plugged in, device removed, etc.)
    Public Sub WndProc_USB(ByRef m As Message)
        ' Must be called from the form's WndProc for every message. Only the four device-change
        ' codes below are acted on, and each one repeats the full search, whatever device caused
        ' it.
        If m.Msg = WM_DEVICECHANGE Then        ' If a device has been plugged in or is asking to be removed from the system


            If m.WParam = CType(DBT_DEVICEARRIVAL, IntPtr) _
                Or m.WParam = CType(DBT_DEVICEREMOVEPENDING, IntPtr) _
                Or m.WParam = CType(DBT_DEVICEREMOVECOMPLETE, IntPtr) _
                Or m.WParam = CType(DBT_CONFIGCHANGED, IntPtr) Then

                ' Handles are reopened only when the board is not attached or is marked broken.
                ' Unrelated device events while connected leave the open handles alone.
                If CheckIfPresentAndGetUSBDevicePath() Then 'Check if the attached device is the same as our hardware (correct VID/PID).	'Find out if the device that is being plugged in or removed is the VID/PID of our device.
                    'If it is, we'll set the AttachedState = true, so that the 
                    'ReadAndWriteToDevice thread will know that the USB device is plugged in and available
                    'for communication.
                    If Not USB_cb.AttachedState Or USB_cb.AttachedButBroken Then

                        ' Same opening sequence as Init_USB, but the serial number is not read
                        ' here. After a replug, strSerialNumber stays empty, as it was cleared on
                        ' removal.
                        USB_cb.WriteHandleToUSBDevice = CreateFile(USB_cb.DevicePath, USB.GENERIC_WRITE, USB.FILE_SHARE_READ Or USB.FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, 0, IntPtr.Zero)
                        Dim WriteLastError As UInt32 = Marshal.GetLastWin32Error()

                        USB_cb.ReadHandleToUSBDevice = CreateFile(USB_cb.DevicePath, USB.GENERIC_READ, USB.FILE_SHARE_READ Or USB.FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, 0, IntPtr.Zero)
                        Dim ReadLastError As UInt32 = Marshal.GetLastWin32Error()

                        If WriteLastError = ERROR_SUCCESS And ReadLastError = ERROR_SUCCESS Then 'Both read and write handles opened up fine, we should be good to communicate with the USB device with these file handles

                            USB_cb.AttachedState = True        'Update the AttachedState variable.  The other parts of the program will check for this variable and will know that the application is properly communicating with the USB device	
                            USB_cb.AttachedButBroken = False
                        Else
                            'Something went wrong, so assume the endpoint is NOT attached.  Next time WM_DEVICECHANGE 
                            'gets called, the WndProc will check again if the expected VID/PID is connected.
                            USB_cb.AttachedState = False
                            USB_cb.AttachedButBroken = True

                            'Close the handles if they were actually opened.
                            If WriteLastError = ERROR_SUCCESS Then USB_cb.WriteHandleToUSBDevice.Close()
                            If ReadLastError = ERROR_SUCCESS Then USB_cb.ReadHandleToUSBDevice.Close()
                        End If
                    End If
                Else
                    ' AttachedState is cleared before the handles close, so the worker, which
                    ' tests it at the top of each pass, stops starting new transfers.
                    If USB_cb.AttachedState Then 'If we were attached, close the handles of the device that has gone away
                        USB_cb.AttachedState = False
                        USB_cb.WriteHandleToUSBDevice.Close()
                        USB_cb.ReadHandleToUSBDevice.Close()
                    End If
                    USB_cb.AttachedState = False 'Variable read by the Thread_USB worker, to indicate if we are currently connected or not to the USB device.	
                    USB_cb.AttachedButBroken = False
                    ' Cleared so that a board plugged in later does not inherit the old serial
                    ' number.
                    USB_cb.strSerialNumber = ""
                End If
            End If
        End If

    End Sub

    ' Thread che si occupa di scrivere/leggere dati dall USB
    '
    '  Thread_USB() - This is run as a separate worker thread
    Public Sub Thread_USB(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Worker loop that never returns. While the board is attached, it does one 65-byte write
        ' followed by one read each time Stato_USB is 1, and sleeps 50 ms while Stato_USB is 0. It
        ' reads and writes USB_cb, D_Cur, Stato_USB and the upload counters with no locking.
        Dim ByteCounter As Integer
        ' Indexes 0 to 65 give 66 bytes, but only 65 are written and read. Byte 0 is the report ID
        ' (0) and bytes 1 to 64 are the report, so index 65 is never sent.
        Dim OutDataBuffer(65) As Byte
        Dim InDataBuffer(65) As Byte

        Dim BytesWritten As UInt32 = 0
        Dim BytesRead As UInt32 = 0
        Dim ErrorStatusWrite As UInt32

        'This worker thread is designed to run in an endless loop (unless something bad happens).
        'This first while(1) loop is used to keep looping, so long as the USB device remains
        'plugged in and communicating with the PC. 
        While (1)
            If (USB_cb.AttachedState) Then        'Do not try to use the read/write handles unless the USB device is attached and ready
                ' se sono connesso mando i dati
                '1 ' Sono nel ciclo normale, mando e ricevo dati
                '0 ' Mando lo standby
                Select Case Stato_USB
                    Case IDLE_NO_OPERATION
                        Thread.Sleep(50)
                    Case DATA_ON  ' mando dati
                        OutDataBuffer(0) = 0
                        ' Byte 1 is the command and equals the current phase. The reply is decoded
                        ' below by its own byte 1, using the same codes.
                        OutDataBuffer(1) = TX_RX_Data_Phase
                        Select Case TX_RX_Data_Phase
                            Case TX_RX_SETTINGS ' mando un dato
                                OutDataBuffer(2) = Obj_To_RW
                                OutDataBuffer(3) = Flag_RW
                                ' Flag_RW 0 asks for table Obj_To_RW and fills the payload with
                                ' 255. Flag_RW 1 writes the table from D_Cur. Any other value
                                ' sends the table number and flag over the previous payload.
                                If OutDataBuffer(3) = 0 Then 'leggo
                                    For ByteCounter = 4 To 65
                                        OutDataBuffer(ByteCounter) = 255
                                    Next
                                ElseIf OutDataBuffer(3) = 1 Then   ' scrivo
                                    Select Case Obj_To_RW
                                        Case TX_RX_JOYSTICK_T
                                            ' Each six-Single table takes 4 bytes per entry from
                                            ' byte 4, so entry k lands at 4 + 4k; entry 5 is at
                                            ' bytes 24 to 27. BitConverter uses the machine byte
                                            ' order, which is little-endian on x86 and x64.
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_T(0)), 0, OutDataBuffer, 4, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_T(1)), 0, OutDataBuffer, 8, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_T(2)), 0, OutDataBuffer, 12, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_T(3)), 0, OutDataBuffer, 16, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_T(4)), 0, OutDataBuffer, 20, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_T(5)), 0, OutDataBuffer, 24, 4)
                                        Case TX_RX_JOYSTICK_W
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_W(0)), 0, OutDataBuffer, 4, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_W(1)), 0, OutDataBuffer, 8, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_W(2)), 0, OutDataBuffer, 12, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_W(3)), 0, OutDataBuffer, 16, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_W(4)), 0, OutDataBuffer, 20, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_W(5)), 0, OutDataBuffer, 24, 4)
                                        Case TX_RX_JOYSTICK_FNR
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_FNR(0)), 0, OutDataBuffer, 4, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_FNR(1)), 0, OutDataBuffer, 8, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_FNR(2)), 0, OutDataBuffer, 12, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_FNR(3)), 0, OutDataBuffer, 16, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_FNR(4)), 0, OutDataBuffer, 20, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.J_FNR(5)), 0, OutDataBuffer, 24, 4)
                                        Case TX_RX_V_1A
                                            ' Three-Single tables occupy bytes 4 to 15 with the
                                            ' same 4-byte spacing.
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_1A(0)), 0, OutDataBuffer, 4, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_1A(1)), 0, OutDataBuffer, 8, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_1A(2)), 0, OutDataBuffer, 12, 4)
                                        Case TX_RX_V_1B
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_1B(0)), 0, OutDataBuffer, 4, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_1B(1)), 0, OutDataBuffer, 8, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_1B(2)), 0, OutDataBuffer, 12, 4)
                                        Case TX_RX_V_2A
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_2A(0)), 0, OutDataBuffer, 4, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_2A(1)), 0, OutDataBuffer, 8, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_2A(2)), 0, OutDataBuffer, 12, 4)
                                        Case TX_RX_V_2B
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_2B(0)), 0, OutDataBuffer, 4, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_2B(1)), 0, OutDataBuffer, 8, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.V_2B(2)), 0, OutDataBuffer, 12, 4)
                                        ' Layout of the machine parameter table; the read branch
                                        ' for table 7 must mirror it byte for byte. Eight
                                        ' single-byte fields sit at 4 to 11 and a Single at 12.
                                        ' Four 2-byte values follow at 16 to 23, then Singles at
                                        ' 24 and 28. Three 2-byte values sit at 32 to 37 and a
                                        ' Single at 38 to 41.
                                        Case TX_RX_OPZIONI    ' Parametri macchina: Numero joystick, tipo joystick, numero motori, numero motori, presenza pto, versione e sotto versione
                                            OutDataBuffer(4) = D_Cur.n_joystick
                                            OutDataBuffer(5) = D_Cur.tipo_joystick
                                            OutDataBuffer(6) = D_Cur.n_hydraulic
                                            OutDataBuffer(7) = D_Cur.n_engine
                                            OutDataBuffer(8) = D_Cur.PTO
                                            OutDataBuffer(9) = D_Cur.tab_ver
                                            OutDataBuffer(10) = D_Cur.FNR
                                            OutDataBuffer(11) = D_Cur.tab_sub_ver
                                            Array.Copy(BitConverter.GetBytes(D_Cur.pc_slow_motion), 0, OutDataBuffer, 12, 4)
                                            ' Only 2 bytes are copied, so this field and the other
                                            ' 2-byte ones below must be 16-bit types. A wider type
                                            ' would send only its low half, while the read side
                                            ' rebuilds it with ToInt16 or ToUInt16.
                                            Array.Copy(BitConverter.GetBytes(D_Cur.RPM_DisRidPotenza), 0, OutDataBuffer, 16, 2)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.RPM_AttRidPotenza), 0, OutDataBuffer, 18, 2)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.inc_acc_RPM), 0, OutDataBuffer, 20, 2)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.dec_acc_RPM), 0, OutDataBuffer, 22, 2)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.pc_min_acc), 0, OutDataBuffer, 24, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.pc_max_acc), 0, OutDataBuffer, 28, 4)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.dec_rampa_rapido), 0, OutDataBuffer, 32, 2)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.dec_rampa_lento), 0, OutDataBuffer, 34, 2)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.Delay_Dead_Man), 0, OutDataBuffer, 36, 2)
                                            Array.Copy(BitConverter.GetBytes(D_Cur.Delta_err_Joystick), 0, OutDataBuffer, 38, 4)
                                        Case TX_RX_OPZIONI_EXT
                                            Array.Copy(BitConverter.GetBytes(D_Cur.EV_Boom), 0, OutDataBuffer, 4, 2)
                                        Case TX_RX_MODEL
                                            ' The model is padded with spaces to exactly 20
                                            ' characters, and the padded value is written back
                                            ' into D_Cur.model. For example, "AB" is sent as "AB"
                                            ' followed by 18 spaces. A value longer than 20
                                            ' characters is not copied at all.
                                            If Len(D_Cur.model) < 20 Then D_Cur.model = String.Format("{0, -20}", D_Cur.model)
                                            ' Encoding.ASCII gives one byte per character, turning
                                            ' non-ASCII characters into '?'. So the byte count
                                            ' equals Len and fits in bytes 4 to 23.
                                            If Len(D_Cur.model) <= 20 Then Array.Copy(Encoding.ASCII.GetBytes(D_Cur.model), 0, OutDataBuffer, 4, Len(D_Cur.model))
                                        Case TX_RX_SERIAL_NUMBER
                                            ' Bytes 4 to 23 are cleared first, so a serial number
                                            ' longer than 20 characters, which is not copied, goes
                                            ' out as zeros.
                                            Array.Clear(OutDataBuffer, 4, 20)
                                            If Len(D_Cur.serial_number) < 20 Then D_Cur.serial_number = String.Format("{0, -20}", D_Cur.serial_number)
                                            If Len(D_Cur.serial_number) <= 20 Then Array.Copy(Encoding.ASCII.GetBytes(D_Cur.serial_number), 0, OutDataBuffer, 4, Len(D_Cur.serial_number))
                                    End Select
                                End If
                            ' Test mode step. Byte 2 is 1 with the 4-byte output word at bytes 3
                            ' to 6, or 0 when test mode is off. The remaining bytes keep what the
                            ' previous report left there.
                            Case TX_TEST_MODE
                                OutDataBuffer(1) = TX_TEST_MODE
                                If Dati.Test_Mode Then
                                    OutDataBuffer(2) = 1 'Modalita test
                                    Array.Copy(BitConverter.GetBytes(Dati.Stato_Out), 0, OutDataBuffer, 3, 4)
                                Else
                                    OutDataBuffer(2) = 0
                                End If
                            ' Firmware upload, data step. Bytes 2 and 3 carry p_buffer, high byte
                            ' first, and bytes 4 to 35 carry the next 32 bytes of block n_buf. For
                            ' example, p_buffer = 480 gives bytes 1 and 224, which is the last
                            ' chunk of a 512-byte block.
                            Case TX_LOAD_FIRMWARE_BUFFER
                                OutDataBuffer(1) = TX_LOAD_FIRMWARE_BUFFER
                                ' p_buffer stays below 512, so the high byte is only 0 or 1.
                                OutDataBuffer(2) = p_buffer \ 256
                                OutDataBuffer(3) = p_buffer Mod 256
                                ' b_prog of the current block must hold at least p_buffer + 32
                                ' bytes, so every block is expected to be 512 bytes long.
                                Array.Copy(buf_prog(n_buf).b_prog, p_buffer, OutDataBuffer, 4, 32)
                            ' Block header step, sent after all 16 chunks of block n_buf. Bytes 2
                            ' and 3 hold the highest block index and bytes 4 and 5 the current
                            ' index, both high byte first. The 4-byte base address follows from
                            ' byte 6. With three blocks the upper bound is 2, so bytes 2 and 3 are
                            ' 0 and 2.
                            Case TX_WRITE_FIRMWARE_BUFFER
                                If n_buf <= buf_prog.GetUpperBound(0) Then
                                    OutDataBuffer(1) = TX_WRITE_FIRMWARE_BUFFER
                                    OutDataBuffer(2) = buf_prog.GetUpperBound(0) \ 256
                                    OutDataBuffer(3) = buf_prog.GetUpperBound(0) Mod 256
                                    OutDataBuffer(4) = n_buf \ 256
                                    OutDataBuffer(5) = n_buf Mod 256
                                    Array.Copy(BitConverter.GetBytes(buf_prog(n_buf).base_address), 0, OutDataBuffer, 6, 4)
                                End If
                            Case Else   ' Tutto vuoto
                                For ByteCounter = 2 To 65
                                    OutDataBuffer(ByteCounter) = 255
                                Next ByteCounter
                        End Select
                        ' WriteFile blocks in the same way. 65 is the report length, including the
                        ' report ID byte. A board unplugged since the attached check above has its
                        ' handle closed already: that write fails, and the loop goes on.
                        Dim Written As Boolean = False
                        Try
                            Written = WriteFile(USB_cb.WriteHandleToUSBDevice, OutDataBuffer, 65, BytesWritten, IntPtr.Zero) 'Blocking function, unless an "overlapped" structure is used
                        Catch ex As ObjectDisposedException
                        End Try
                        If (Written) Then
                            InDataBuffer(0) = 0
                            ' ReadFile runs without an overlapped structure, so this pass of the
                            ' worker blocks until the board sends a report.
                            If ReadFileManagedBuffer(USB_cb.ReadHandleToUSBDevice, InDataBuffer, 65, BytesRead, IntPtr.Zero) Then 'Blocking function, unless an "overlapped" structure is used
                                ' Interpreto lo stato del dispositivo durante la comunicazione normale
                                Select Case InDataBuffer(1)
                                    ' Reply 1 holds seven Singles at 2 to 29, four Int16 at 30 to
                                    ' 37 and four Singles at 38 to 53.
                                    Case TX_CORRENTE_USCITE  ' mando dati 3A B B R Out 1(byte per le uscite che parlano modale)
                                        Corrente_PWM(0) = BitConverter.ToSingle(InDataBuffer, 2)
                                        Corrente_PWM(1) = BitConverter.ToSingle(InDataBuffer, 6)
                                        Corrente_PWM(2) = BitConverter.ToSingle(InDataBuffer, 10)
                                        Corrente_PWM(3) = BitConverter.ToSingle(InDataBuffer, 14)
                                        Corrente_PWM(4) = BitConverter.ToSingle(InDataBuffer, 18)
                                        Corrente_PWM(5) = BitConverter.ToSingle(InDataBuffer, 22)
                                        Corrente_PWM(6) = BitConverter.ToSingle(InDataBuffer, 26)
                                        V_PWM_Out(0) = BitConverter.ToInt16(InDataBuffer, 30)
                                        V_PWM_Out(1) = BitConverter.ToInt16(InDataBuffer, 32)
                                        V_PWM_Out(2) = BitConverter.ToInt16(InDataBuffer, 34)
                                        V_PWM_Out(3) = BitConverter.ToInt16(InDataBuffer, 36)
                                        PC_PWM_Out(0) = BitConverter.ToSingle(InDataBuffer, 38)
                                        PC_PWM_Out(1) = BitConverter.ToSingle(InDataBuffer, 42)
                                        PC_PWM_Out(2) = BitConverter.ToSingle(InDataBuffer, 46)
                                        PC_PWM_Out(3) = BitConverter.ToSingle(InDataBuffer, 50)
                                    ' Replies 2 and 4 share one layout: eight Singles at 2 to 33,
                                    ' then six Singles at 34 to 57.
                                    Case TX_V_JOYSTICK, TX_PC_JOYSTICK   ' mando dati  2 H 7 R V-J C-out
                                        V_Joystick(0) = BitConverter.ToSingle(InDataBuffer, 2)
                                        V_Joystick(1) = BitConverter.ToSingle(InDataBuffer, 6)
                                        V_Joystick(2) = BitConverter.ToSingle(InDataBuffer, 10)
                                        V_Joystick(3) = BitConverter.ToSingle(InDataBuffer, 14)
                                        V_Joystick(4) = BitConverter.ToSingle(InDataBuffer, 18)
                                        V_Joystick(5) = BitConverter.ToSingle(InDataBuffer, 22)
                                        V_Joystick(6) = BitConverter.ToSingle(InDataBuffer, 26)
                                        V_Joystick(7) = BitConverter.ToSingle(InDataBuffer, 30)
                                        Corrente_Uscite(0) = BitConverter.ToSingle(InDataBuffer, 34)
                                        Corrente_Uscite(1) = BitConverter.ToSingle(InDataBuffer, 38)
                                        Corrente_Uscite(2) = BitConverter.ToSingle(InDataBuffer, 42)
                                        Corrente_Uscite(3) = BitConverter.ToSingle(InDataBuffer, 46)
                                        Corrente_Uscite(4) = BitConverter.ToSingle(InDataBuffer, 50)
                                        Corrente_Uscite(5) = BitConverter.ToSingle(InDataBuffer, 54)
                                    ' Reply 3 holds UInt32 words at 2, 6, 10 and 14, and 8 raw
                                    ' bytes at 18 to 25. Three more UInt32 follow at 26, 30 and
                                    ' 34, then Singles at 38 and 42. The alarm code is at 46 and
                                    ' the firmware version at 47 and 48.
                                    Case TX_IN_OUT  ' mando dati R InPin R-OutPin Fl ALFlags
                                        Stato_In = BitConverter.ToUInt32(InDataBuffer, 2) ' lo stato degli Ingressi , il primo Byte è lo stato dei pulsanti della tastiera +5V e +12V
                                        ' In test mode the outputs are driven from this program,
                                        ' so the output word reported by the board is not copied
                                        ' into Stato_Out and cannot overwrite them.
                                        If Test_Mode = False Then
                                            Stato_Out = BitConverter.ToUInt32(InDataBuffer, 6)
                                        End If
                                        Flag = BitConverter.ToUInt32(InDataBuffer, 10) ' Questi sono i Flag che riguardano lo stato della macchina , 
                                        '1 se abilitato , 0 se bypass.
                                        Al.Alarm_Flag = BitConverter.ToUInt32(InDataBuffer, 14) ' questi sono i flag che corrispondono ai codici degli allarmi
                                        ' Can_Engine_Param must hold at least 8 bytes.
                                        Array.Copy(InDataBuffer, 18, Can_Engine_Param, 0, 8)
                                        Al.Alarm_C_Over = BitConverter.ToUInt32(InDataBuffer, 26)
                                        Al.Alarm_C_Under = BitConverter.ToUInt32(InDataBuffer, 30)
                                        Al.Alarm_C_Max = BitConverter.ToUInt32(InDataBuffer, 34)
                                        Read_5_Out = BitConverter.ToSingle(InDataBuffer, 38)
                                        Read_12_Out = BitConverter.ToSingle(InDataBuffer, 42)
                                        Al.AlarmCode = InDataBuffer(46)
                                        ' Str puts a leading space before a non-negative number,
                                        ' and Format pads the minor part to two digits. So bytes 2
                                        ' and 5 give " 2.05".
                                        Versione = Str(InDataBuffer(47)) + "." & Format(InDataBuffer(48), "00")
                                        ' svuoto le stringhe non lette dalla tabella
                                        D_Cur.n_engine_nome = ""
                                        D_Cur.n_hydraulic_nome = ""
                                        D_Cur.n_joystick_nome = ""
                                        D_Cur.tipo_joystick_nome = ""
                                    Case TX_RX_SETTINGS
                                        ' Only read replies (byte 3 = 0) update D_Cur, with byte 2
                                        ' naming the table in the same layout used for writing.
                                        ' Write replies change nothing here.
                                        If InDataBuffer(3) = 0 Then      ' Leggo
                                            Select Case InDataBuffer(2)
                                                Case TX_RX_JOYSTICK_T
                                                    D_Cur.J_T(0) = BitConverter.ToSingle(InDataBuffer, 4)
                                                    D_Cur.J_T(1) = BitConverter.ToSingle(InDataBuffer, 8)
                                                    D_Cur.J_T(2) = BitConverter.ToSingle(InDataBuffer, 12)
                                                    D_Cur.J_T(3) = BitConverter.ToSingle(InDataBuffer, 16)
                                                    D_Cur.J_T(4) = BitConverter.ToSingle(InDataBuffer, 20)
                                                    D_Cur.J_T(5) = BitConverter.ToSingle(InDataBuffer, 24)
                                                Case TX_RX_JOYSTICK_W
                                                    D_Cur.J_W(0) = BitConverter.ToSingle(InDataBuffer, 4)
                                                    D_Cur.J_W(1) = BitConverter.ToSingle(InDataBuffer, 8)
                                                    D_Cur.J_W(2) = BitConverter.ToSingle(InDataBuffer, 12)
                                                    D_Cur.J_W(3) = BitConverter.ToSingle(InDataBuffer, 16)
                                                    D_Cur.J_W(4) = BitConverter.ToSingle(InDataBuffer, 20)
                                                    D_Cur.J_W(5) = BitConverter.ToSingle(InDataBuffer, 24)
                                                Case TX_RX_JOYSTICK_FNR
                                                    D_Cur.J_FNR(0) = BitConverter.ToSingle(InDataBuffer, 4)
                                                    D_Cur.J_FNR(1) = BitConverter.ToSingle(InDataBuffer, 8)
                                                    D_Cur.J_FNR(2) = BitConverter.ToSingle(InDataBuffer, 12)
                                                    D_Cur.J_FNR(3) = BitConverter.ToSingle(InDataBuffer, 16)
                                                    D_Cur.J_FNR(4) = BitConverter.ToSingle(InDataBuffer, 20)
                                                    D_Cur.J_FNR(5) = BitConverter.ToSingle(InDataBuffer, 24)
                                                Case TX_RX_V_1A
                                                    D_Cur.V_1A(0) = BitConverter.ToSingle(InDataBuffer, 4)
                                                    D_Cur.V_1A(1) = BitConverter.ToSingle(InDataBuffer, 8)
                                                    D_Cur.V_1A(2) = BitConverter.ToSingle(InDataBuffer, 12)
                                                Case TX_RX_V_1B
                                                    D_Cur.V_1B(0) = BitConverter.ToSingle(InDataBuffer, 4)
                                                    D_Cur.V_1B(1) = BitConverter.ToSingle(InDataBuffer, 8)
                                                    D_Cur.V_1B(2) = BitConverter.ToSingle(InDataBuffer, 12)
                                                Case TX_RX_V_2A
                                                    D_Cur.V_2A(0) = BitConverter.ToSingle(InDataBuffer, 4)
                                                    D_Cur.V_2A(1) = BitConverter.ToSingle(InDataBuffer, 8)
                                                    D_Cur.V_2A(2) = BitConverter.ToSingle(InDataBuffer, 12)
                                                Case TX_RX_V_2B
                                                    D_Cur.V_2B(0) = BitConverter.ToSingle(InDataBuffer, 4)
                                                    D_Cur.V_2B(1) = BitConverter.ToSingle(InDataBuffer, 8)
                                                    D_Cur.V_2B(2) = BitConverter.ToSingle(InDataBuffer, 12)
                                                Case TX_RX_OPZIONI    ' : Parametri macchina: Numero joystick, tipo joystick, numero motori, numero motori, presenza pto, versione e sotto versione
                                                    D_Cur.n_joystick = InDataBuffer(4)
                                                    D_Cur.tipo_joystick = InDataBuffer(5)
                                                    D_Cur.n_hydraulic = InDataBuffer(6)
                                                    D_Cur.n_engine = InDataBuffer(7)
                                                    D_Cur.PTO = InDataBuffer(8)
                                                    D_Cur.tab_ver = InDataBuffer(9)
                                                    D_Cur.FNR = InDataBuffer(10)
                                                    D_Cur.tab_sub_ver = InDataBuffer(11)
                                                    D_Cur.pc_slow_motion = BitConverter.ToSingle(InDataBuffer, 12)
                                                    D_Cur.RPM_DisRidPotenza = BitConverter.ToInt16(InDataBuffer, 16)
                                                    D_Cur.RPM_AttRidPotenza = BitConverter.ToInt16(InDataBuffer, 18)
                                                    D_Cur.inc_acc_RPM = BitConverter.ToInt16(InDataBuffer, 20)
                                                    D_Cur.dec_acc_RPM = BitConverter.ToInt16(InDataBuffer, 22)
                                                    D_Cur.pc_min_acc = BitConverter.ToSingle(InDataBuffer, 24)
                                                    D_Cur.pc_max_acc = BitConverter.ToSingle(InDataBuffer, 28)
                                                    D_Cur.dec_rampa_rapido = BitConverter.ToUInt16(InDataBuffer, 32)
                                                    D_Cur.dec_rampa_lento = BitConverter.ToUInt16(InDataBuffer, 34)
                                                    D_Cur.Delay_Dead_Man = BitConverter.ToUInt16(InDataBuffer, 36)
                                                    D_Cur.Delta_err_Joystick = BitConverter.ToSingle(InDataBuffer, 38)
                                                Case TX_RX_OPZIONI_EXT
                                                    D_Cur.EV_Boom = BitConverter.ToUInt16(InDataBuffer, 4)
                                                Case TX_RX_MODEL
                                                    ' The 20 bytes are kept as received, padding spaces
                                                    ' included. A model that was written and then read
                                                    ' back returns as the same 20-character string.
                                                    D_Cur.model = Encoding.ASCII.GetString(InDataBuffer, 4, 20)
                                                    Array.Clear(InDataBuffer, 4, 20)
                                                Case TX_RX_SERIAL_NUMBER
                                                    D_Cur.serial_number = Encoding.ASCII.GetString(InDataBuffer, 4, 20)
                                                    Array.Clear(InDataBuffer, 4, 20)
                                                Case TX_RX_SPECIAL_2
                                            End Select
                                        End If
                                    Case TX_TEST_MODE
                                    Case TX_LOAD_FIRMWARE_BUFFER
                                        ' Only an acknowledgement with byte 2 = 1 advances the
                                        ' offset. Any other value leaves p_buffer unchanged, so
                                        ' the same chunk is sent again on the next pass.
                                        If InDataBuffer(2) = 1 Then
                                            p_buffer += 32
                                            ' A block is 16 chunks of 32 bytes. p_buffer must
                                            ' start at 0 and stay a multiple of 32. Otherwise it
                                            ' never equals 512, and the copy in the data step runs
                                            ' past the end of b_prog.
                                            If p_buffer = 512 Then
                                                p_buffer = 0
                                                TX_RX_Data_Phase = TX_WRITE_FIRMWARE_BUFFER
                                            End If
                                        End If
                                    Case TX_WRITE_FIRMWARE_BUFFER
                                        If InDataBuffer(2) = 1 Then
                                            ' When the header of the last block is acknowledged,
                                            ' the phase becomes 8, and the next exchange sends the
                                            ' Case Else filler. Otherwise the next block starts
                                            ' from offset 0 in the data step.
                                            If n_buf < buf_prog.GetUpperBound(0) Then
                                                n_buf += 1
                                                TX_RX_Data_Phase = TX_LOAD_FIRMWARE_BUFFER
                                            Else
                                                TX_RX_Data_Phase = TX_END_LOAD_FIRMWARE
                                            End If
                                        End If
                                End Select
                            End If
                        Else  'Else the WriteFile() didn't return success
                            ErrorStatusWrite = Marshal.GetLastWin32Error()
                        End If
                        ' Stato_USB drops back to 0 after every exchange unless the last reply was
                        ' an upload step (6 or 7). This lets a firmware upload run chunk after
                        ' chunk without anything else setting Stato_USB to 1 again. After a failed
                        ' WriteFile no read happens, so InDataBuffer(1) still holds the previous
                        ' reply, and an upload step is retried on the next pass.
                        If InDataBuffer(1) <> TX_LOAD_FIRMWARE_BUFFER And InDataBuffer(1) <> TX_WRITE_FIRMWARE_BUFFER Then
                            Stato_USB = IDLE_NO_OPERATION
                        End If
                    Case Else
                End Select
            Else 'Else we are not attached to the USB device
                ' Sleeping keeps the loop from spinning while no board is attached.
                Thread.Sleep(100)        'This delay prevents the while(1) from sucking up all the processor time.
            End If
        End While
    End Sub

    ''' <summary>
    ''' Reads into unmanaged memory and copies only the bytes actually read to the start of
    ''' INBuffer. INBuffer must hold at least that many bytes; bytes beyond them keep their old
    ''' contents.
    ''' </summary>
    Public Function ReadFileManagedBuffer(ByVal hFile As SafeFileHandle, ByRef INBuffer() As Byte, ByVal nNumberOfBytesToRead As UInt32, ByRef lpNumberOfBytesRead As UInt32, ByVal lpOverlapped As IntPtr) As Boolean
        Dim hbuf As IntPtr = IntPtr.Zero
        Try
            hbuf = Marshal.AllocHGlobal(CInt(nNumberOfBytesToRead))
            If ReadFile(hFile, hbuf, nNumberOfBytesToRead, lpNumberOfBytesRead, lpOverlapped) Then
                Marshal.Copy(hbuf, INBuffer, 0, CInt(lpNumberOfBytesRead))
                Marshal.FreeHGlobal(hbuf)
                Return True
            Else
                Marshal.FreeHGlobal(hbuf)
                Return False
            End If

        Catch ex As Exception
            ' When nothing was allocated, the function ends with the default value False.
            If hbuf <> IntPtr.Zero Then
                Marshal.FreeHGlobal(hbuf)
                Return False
            End If
        End Try
    End Function

End Module
