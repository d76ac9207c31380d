' Main window of a small case list: on load it reads every row of the casos table from a local Jet
' database into the mCasos array and lists each case as name plus surname. Each list item stores
' its array index as item data, so list positions and array slots can differ. The Details and New
' buttons, and a double-click on the list, open the shared details dialog. After a confirmed edit
' or insert they refresh the list, then dispose the dialog and clear its default instance so the
' next use builds a fresh one.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports MSDATASRC
Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Becomes the shared default instance when DefInstance is constructing it, or when this form
	''' is the class holding the assembly's entry point; a failure in that reflection check is
	''' ignored.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
	
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmMain
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Creates a new form when none exists or the stored one is disposed; the flag makes the
	''' constructor register that new object as the default.
	''' </summary>
	Public Shared Property DefInstance() As frmMain
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmMain
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmMain)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	
	''' <summary>
	''' LoadData starts with ReDim mCasos(1), so the first record lands at index 2 and the next at
	''' 3, leaving slots 0 and 1 empty.
	''' </summary>
	Private mCasos() As CCaso
	
	Private Sub cmdDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDetails.Click
		Dim Caso As CCaso
		
		If lstMain.SelectedIndex < 0 Then Exit Sub
		
		' Item data maps the selected row to its array slot.
		Caso = mCasos(VB6.GetItemData(lstMain, lstMain.SelectedIndex))
		
		If frmDetails.DefInstance.EditDetails(Caso) Then
			
			' para guardar
			Dim i As Integer
			Dim Item As Integer
			
			i = VB6.GetItemData(lstMain, lstMain.SelectedIndex)
			' The edited case is removed and re-added so its text shows the changed name, and its
			' array index is attached again.
			lstMain.Items.RemoveAt(lstMain.SelectedIndex)
			Item = lstMain.Items.Add(mCasos(i).Nombre & "  " & mCasos(i).Apellidos)
			VB6.SetItemData(lstMain, Item, i)
			
			lstMain.SelectedIndex = Item
			
		End If
		
		' Disposing the closed dialog frees the message boxes it owns, whose finalizers would
		' otherwise lay out its controls under Mono after their fonts are gone.
		frmDetails.DefInstance.Dispose()
		frmDetails.DefInstance = Nothing
		
	End Sub
	
	
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		Dim Caso As Object
		Dim i As Integer
		Dim Item As Integer
		
		Caso = New CCaso
		
		If frmDetails.DefInstance.NewDetails(Caso) Then
			ReDim Preserve mCasos(UBound(mCasos) + 1)
			i = UBound(mCasos)
			mCasos(i) = Caso
			Item = lstMain.Items.Add(mCasos(i).Nombre & "  " & mCasos(i).Apellidos)
			VB6.SetItemData(lstMain, Item, i)
			lstMain.SelectedIndex = Item
			cmdDetails.Enabled = True
			
			
		End If
		frmDetails.DefInstance.Dispose()
		frmDetails.DefInstance = Nothing
		
	End Sub
	
	Private Sub LoadData()
		Dim rst As ADODB.Recordset
		Dim con As ADODB.Connection
		Dim i As Integer
		
		rst = New ADODB.Recordset
		con = New ADODB.Connection
		
		' Any failure shows its message and jumps to CleanUp, which uses Resume Next so closing an
		' unopened connection or recordset raises nothing.
		On Error GoTo ErrorHandler
		
		con.Provider = "Microsoft.Jet.OLEDB.4.0"
		con.Open("Data Source=.\crm.mdb")
		
		ReDim mCasos(1)
		
		rst.Open("select * from casos order by Nombre", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
		
		Do While Not rst.EOF
			
			If UBound(mCasos) = -1 Then
			Else
				ReDim Preserve mCasos(UBound(mCasos) + 1)
			End If
			i = UBound(mCasos)
			
			mCasos(i) = New CCaso
			
			mCasos(i).ID = rst.Fields("ID").Value
			' Appending an empty string turns a Null field into empty text.
			mCasos(i).Nombre = rst.Fields("Nombre").Value & ""
			mCasos(i).Apellidos = rst.Fields("Apellidos").Value & ""
			mCasos(i).Caso = rst.Fields("Caso").Value & ""
			mCasos(i).Descripcion = rst.Fields("Descripcion").Value & ""
			
			VB6.SetItemData(lstMain, lstMain.Items.Add(mCasos(i).Nombre & "  " & mCasos(i).Apellidos), i)
			
			rst.MoveNext()
		Loop 
		
CleanUp: 
		On Error Resume Next
		
		con.Close()
		
		rst.Close()
		
		con = Nothing
		
		rst = Nothing
		
		Exit Sub
		
ErrorHandler: 
		MsgBox(Err.Description)
		Resume CleanUp
		
	End Sub
	
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LoadData()
		If lstMain.Items.Count > 0 Then
			lstMain.SelectedIndex = 0
			cmdDetails.Enabled = True
		Else
			' No hay datos: sin selección y botón details desactivado
			lstMain.SelectedIndex = -1
			cmdDetails.Enabled = False
		End If
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		Me.Close()
	End Sub
	
	Private Sub lstMain_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstMain.DoubleClick
		' Double-clicking reuses the Details handler, including its check that a row is selected.
		cmdDetails_Click(cmdDetails, New System.EventArgs())
	End Sub
End Class
