' Program-wide state kept in Shared fields of init_form and Serialbf, so forms exchange results by
' writing and reading these fields instead of passing values. Form_com writes com_count and
' bcomusb_flag; Form_fingeradd reads and writes form_fingeradd_flag and form_fingeradd_addr.
Imports System
Public Class init_form
  Public Shared language As Integer = 1
  ''' <summary>
  ''' Starts at 255, which differs from the -1 that Form_com's Button1 writes.
  ''' </summary>
  Public Shared bcomusb_flag As Integer = 255
  Public Shared g_nEN_NUM As Integer = 2
  Public Shared g_nMaxTry As Integer = 2
  Public Shared level As Integer = 0
  Public Shared finger_type As String
  Public Shared SBaud As Integer = 0
  Public Shared DataBaseSize As Integer = 0
  Public Shared timeover As Boolean = False

  Public Shared timeover_count As Boolean = False
  Public Shared lxflag As Boolean = False
  Public Shared imghaveflag As Boolean = False
  Public Shared com_count As Integer
  Public Shared com_num As Integer
  ''' <summary>
  ''' Upper bound 1 gives two elements, indices 0 and 1.
  ''' </summary>
  Public Shared hHandle(1) As Integer
  ''' <summary>
  ''' Upper bound 73727 gives 73728 bytes.
  ''' </summary>
  Public Shared Imgarray(73727) As Byte
  ''' <summary>
  ''' Reading Handle during shared field initialization forces the window handle of Demo.PictureBox1
  ''' to be created at that moment.
  ''' </summary>
  Public Shared img_handle As IntPtr = Demo.PictureBox1.Handle
  Public Shared form_fingeradd_flag As Boolean = False
  Public Shared form_display_img As Boolean = True
  Public Shared handiofo_temp1 As String
  Public Shared handiofo_temp2 As String
  Public Shared handiofo_temp3 As String
  Public Shared handiofo_temp4 As String
  Public Shared handiofo_temp5 As String
  Public Shared handiofo_temp6 As String
  Public Shared form_fingeradd_addr As Integer
  Public Shared form_fingeradd_cover As Boolean
  Public Shared form_cover_save As Boolean = False
  Public Shared bioid As Integer = -1
  Public Shared SPackSize As String
  Public Shared form_file As String()
  Public Shared form_list_select As Object
End Class

Public Class Serialbf
  Public Shared flag As Integer
  Public Shared com As String
  Public Shared baund As Long
End Class
