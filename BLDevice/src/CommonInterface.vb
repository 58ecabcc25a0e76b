Imports Neurotec.Biometrics.Client
Imports Neurotec.Biometrics
Imports Neurotec.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Neurotec.Images.Accord
Imports Neurotec.Biometrics.VFExtractor
Imports Neurotec.Biometrics.VFMatcher

Module BLDevicelModule
    ''' <summary>
    ''' A module field is shared by the whole application, so every form and thread sees and
    ''' overwrites one value.
    ''' </summary>
    Public Global_UserID As String

End Module

''' <summary>
''' Contract for one fingerprint time clock, reached over the network or a COM port. Enrollment
''' and identification outcomes arrive through the events below. StartEnroll and
''' StartIdentification return only a Boolean. EnrollNumber is Long in most members but Integer
''' in DeleteEmployeeFromMachine and DeleteFingerFromMachine, so values above Integer.MaxValue
''' cannot be passed to those two.
''' </summary>
Public Interface ITimeRecorder

    Event PressEnrollFinger(ByVal PressTime As Integer, ByVal Status As Boolean)
    Event EnrollResult(ByVal Status As Boolean)
    Event IdentificationResult(ByVal EnrollNumber As Long, ByVal PressTime As Date, ByVal IsIn As Boolean) 'true: la VAO, false la RA
    Event DisplayMessage(ByVal MessageA As String)
    Event OnInOutModeChange(ByVal Mode As Boolean)


    Function IsConnected() As Boolean

    ''' <summary>
    ''' Tiến hành kết nối thiết bị vân tay
    ''' </summary>
    ''' <param name="IP">Địa chỉ IP máy chấm công vân tay</param>
    ''' <param name="Port">Cổng kết nối. Mặc định là 4370 </param>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function ConnectDevice(ByVal IP As String, ByVal Port As Long) As Boolean

    ''' <summary>
    ''' Đối với các máy dùng cổng serial, tiến hành kết nối bằng com port
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function ConnectDevice(ByVal ComPort As Long,
                                   ByVal BaudRate As Long,
                                   ByVal MachineNo As Long) As Boolean

    ''' <summary>
    ''' Đóng kết nối với thiết bị đang được mở
    ''' </summary>
    Sub DisConnectDevice()


    ''' <summary>
    ''' Backup dữ liệu của máy
    ''' </summary>
    Function BackUpEnrolledData(ByVal FileName As String) As Boolean


    ''' <summary>
    ''' Restore Dữ liệu vào thiết bị
    ''' </summary>
    Function RestoreEnrolledData(ByVal FileName As String) As Boolean


    Function ClearLog() As Boolean


    ''' <summary>
    ''' Xóa toàn bộ thông tin người quản lý
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function ClearAdministrator() As Boolean


    ''' <summary>
    ''' Tải danh sách phòng ban từ chương trình lên máy. Với máy ZK, mỗi phòng ban
    ''' tương ứng với 1 group
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function UploadShortName(ByVal ShortNameTable As DataTable) As Boolean


    ''' <summary>
    ''' Tải dữ liệu chấm công của máy về
    ''' </summary>
    ''' <returns>Datatable chứa log, Ready FullData TB_LOGDATA</returns>
    Function DownloadLog() As DataTable


    ''' <summary>
    ''' Tải thông tin tên của mỗi nhân viên trên máy. Chỉ download được tên chứ
    ''' không download được thông tin vân tay, và phòng ban
    ''' </summary>
    ''' <returns>Datatable chứa thông tin nhân viên, Ready FullData TB_EMPLOYEE
    ''' </returns>
    Function DownloadEmployeeListFromMachine() As DataTable


    ''' <summary>
    ''' Tải vân tay của 1 nhân viên vào database.
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function DownloadEmployeeFingerFromMachine(
                                            ByVal EmployeeID As Integer,
                                            ByVal EnrollNumber As Long) As Boolean

    ''' <summary>
    ''' Download vân tay đơn lẻ từ máy vào database
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function DownloadSingleFingerFromMachine(
                                            ByVal EmployeeID As Integer,
                                            ByVal EnrollNumber As Long,
                                            ByVal FingerIndex As Integer) As Boolean


    ''' <summary>
    ''' Gọi hàm này để tải vân tay của toàn bộ thông tin của 1 bảng ghi
    ''' nhân viên về database. Bảng ghi nhân viên sẽ có 4 thuộc tính, bao gồm
    ''' EmployeeID, EnrollNumber, DeviceSerial và Finger, chứa template vân tay
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function DownloadEmployeeFingerFromMachine(ByVal EmployeeDT As DataTable) As Boolean

    ''' <summary>
    ''' Tải 1 vân tay đơn lẻ lên máy
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns> 
    Function UploadSingleFingerToMachine(
                                            ByVal EmployeeID As Integer,
                                            ByVal EnrollNumber As Long,
                                             ByVal FingerIndex As Integer) As Boolean

    ''' <summary>
    ''' Tải vân tay của toàn bộ thông tin của 1 nhân viên lên 1 máy.
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function UploadEmployeeFingerToMachine(ByVal EmployeeDT As DataTable) As Boolean


    ''' <summary>
    ''' Kiểm tra xem nhân viên đã có firmware vân tay chưa
    ''' </summary>
    ''' <returns>Datatable chứa thông tin nhân viên bao gồm 10 bảng ghi. Mỗi bảng ghi
    ''' tương ứng với tình trạng đã có vân tay của 1 ngón tay đó chưa
    ''' </returns>
    Function GetEmployeeFingerStatus(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long) As DataTable

    ''' <summary>
    ''' Lấy thông tin toàn bộ nhân viên có trong thiết bị
    ''' </summary>
    ''' <returns>Datatable chứa thông tin toàn bộ nhân viên </returns>
    Function GetEmployeeListFromDataBase() As DataTable

    ''' <summary>
    ''' Xóa thông tin nhân viên dựa theo ID số lẻ
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại 
    ''' </returns>
    Function DeleteEmployeeFromMachine(ByVal EnrollNumber As Integer) As Boolean


    ''' <summary>
    ''' Xoa van tay cua nhan vien dua vao ID va chi so ngon tay
    ''' </summary>
    ''' <param name="EnrollNumber">Thu tu cua nhan vien</param>
    ''' <param name="FingerIndex">ID ngon tay. Tu 1 den 9</param>
    ''' <returns>True neu thanh cong, False neu that bai</returns>
    Function DeleteFingerFromMachine(ByVal EnrollNumber As Integer, ByVal FingerIndex As Integer) As Boolean

    ''' <summary>
    ''' Xoa van tay cua nhan vien dua vao ID va chi so ngon tay
    ''' </summary>
    ''' <param name="EmployeeID">ID nhan vien</param>
    ''' <param name="FingerIndex">ID ngon tay. Tu 1 den 9</param>
    ''' <returns>True neu thanh cong, False neu that bai</returns>
    Function DeleteFingerFromDatabase(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean


    ''' <summary>
    ''' Bắt đầu ghi dữ liệu
    ''' </summary>
    ''' <param name="EmployeeId">ID nhân viên</param>
    ''' <param name="FingerIndex">Index ngón tay</param>
    ''' <param name="Privilege">Quyền truy cập</param>
    ''' <returns>True nếu thành công, False nếu thất bại</returns>
    Function StartEnroll(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long, ByVal FingerIndex As Long, ByVal Privilege As Integer) As Boolean


    ''' <summary>
    ''' Hủy quá trình lấy mẫu vân tay 
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function CancelEnroll() As Boolean


    ''' <summary>
    ''' Kích hoạt trạng thái nhận dạng của thiết bị
    ''' </summary>
    Function StartIdentification() As Boolean


    ''' <summary>
    ''' Hủy trạng thái nhận dạng của thiết bị
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function StopIdentification() As Boolean


    ''' <summary>
    ''' Lấy thời gian hiện tại của thiết bị ZK
    ''' </summary>
    Function GetDeviceTime() As Date


    ''' <summary>
    ''' Lấy thông tin serial của thiết bị
    ''' </summary>
    ''' <returns>True nếu thành công, False nếu thất bại </returns>
    Function GetSerialNumber(ByRef SerialNumber As String) As Boolean

End Interface

''' <summary>
''' Contract for a USB scanner. Unlike ITimeRecorder, identification reports an EmployeeID, and
''' StartEnroll takes no EnrollNumber. Both interfaces declare events with the same names, so a
''' class implementing both needs a separate event for each interface.
''' </summary>
Public Interface IUSBScanner


    Event PressEnrollFinger(ByVal PressTime As Integer, ByVal Status As Boolean)
    Event EnrollResult(ByVal Status As Boolean)
    ''' <summary>
    ''' Carries the Integer EmployeeID, not the Long EnrollNumber used by
    ''' ITimeRecorder.IdentificationResult.
    ''' </summary>
    Event IdentificationResult(ByVal EmployeeID As Integer)
    Event DisplayMessage(ByVal MessageA As String)
    Event ErrorMessage(ByVal MessageA As String)




    Function InitializeScanner(Optional ByVal FormObj As Object = Nothing) As String
    Function FinalizeScanner() As String
    Function StartEnroll(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean
    Function CancelEnroll() As Boolean
    Function StartIdentification() As Boolean
    Function StopIdentification() As Boolean
    Function GetEnrolledData(ByVal EmployeeID As Integer) As DataTable
    Function DeleteEnrollFinger(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean


End Interface

Public Class Record

    Private m_id As String
    Private m_template As Byte()

    ''' <summary>
    ''' Friend, so only this assembly can call it directly; other code goes through the
    ''' MatchingResult overload that takes an ID and a template. Neither argument may be
    ''' Nothing.
    ''' </summary>
    Friend Sub New(ByVal id As String, ByVal template As Byte())
        If (id Is Nothing) Then Throw New ArgumentNullException("id")
        If (template Is Nothing) Then Throw New ArgumentNullException("template")

        m_id = id
        m_template = template
    End Sub

    Public Property ID() As String
        Get
            Return m_id
        End Get

        Set(ByVal value As String)
            m_id = value

        End Set

    End Property

    ''' <summary>
    ''' The array reference is stored and returned as is, not copied. A caller that changes its
    ''' bytes changes this record's template.
    ''' </summary>
    Public Property Template() As Byte()
        Get
            Return m_template

        End Get

        Set(ByVal value As Byte())
            m_template = value

        End Set

    End Property

End Class

''' <summary>
''' Being a structure, it always has a default value. New MatchingResult() or an unassigned
''' variable holds no Record, so RecordID then throws NullReferenceException. Record is a class,
''' so copies of one MatchingResult share a single Record, and setting ID or Template through
''' one copy shows in all of them.
''' </summary>
Public Structure MatchingResult
    Public Sub New(ByVal [record] As Record, ByVal score As Integer)
        If ([record] Is Nothing) Then Throw New ArgumentNullException("record")
        m_record = [record]
        m_score = score
    End Sub


    ''' <summary>
    ''' A Nothing parID or parTemplate is rejected by Record's constructor. The
    ''' ArgumentNullException then names "id" or "template", not these parameters.
    ''' </summary>
    Public Sub New(ByVal parID As String, ByVal parTemplate As Byte(), ByVal score As Integer)
        Dim r As New Record(parID, parTemplate)
        m_record = r
        m_score = score
    End Sub


    ''' <summary>
    ''' Dim inside a Structure declares a Public field. Code can assign m_record directly,
    ''' including to Nothing, even though the Record property is ReadOnly.
    ''' </summary>
    Dim m_record As Record

    Public ReadOnly Property Record() As Record
        Get
            Return m_record
        End Get

    End Property

    ''' <summary>
    ''' Public for the same reason, so m_score can be overwritten without a constructor.
    ''' </summary>
    Dim m_score As Integer
    Public ReadOnly Property Score() As Integer
        Get
            Return m_score
        End Get
    End Property

    ''' <summary>
    ''' Reads through m_record with no check, so it throws for a default instance or when
    ''' m_record was set to Nothing.
    ''' </summary>
    Public ReadOnly Property RecordID() As String
        Get
            Return m_record.ID
        End Get
    End Property
End Structure
