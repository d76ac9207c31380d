' A modal dialog creates or edits a case record held in a CCaso object and writes it to the Casos
' table of a Jet database. Callers pass the object to NewDetails or EditDetails. These fill the
' fields when editing and block in ShowDialog until the form closes, then return whether any save
' succeeded. Typing into the text boxes flags pending changes, and saving writes the row, copies
' the field values back into the same CCaso and clears the flag. Closing with pending changes
' first asks whether to save.
Option Strict Off
Option Explicit On
Friend Class frmDetails
	Inherits System.Windows.Forms.Form
	
	
	Private mModified As Boolean
	''' <summary>
	''' Gate for PendingChanges, so TextChanged events raised while fields are being filled are not
	''' counted as user edits.
	''' </summary>
	Private mInitDone As Boolean
	''' <summary>
	''' Set only after a successful database write and never reset, so it stays True even if later
	''' edits go unsaved.
	''' </summary>
	Private mSaved As Boolean
	Private mCaso As CCaso
	
    Private Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
	Private Const CB_FINDSTRINGEXACT As Short = &H158s
	Private Const CB_ERR As Short = (-1)
	
	Public Sub New()
		MyBase.New()
		' When DefInstance is the caller, the flag makes this form the default instance. Otherwise
		' it becomes the default only if its class declares the entry point.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		AddHandler Closing, AddressOf frmDetails_Closing
	End Sub
	
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmDetails
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmDetails
		Get
			' A disposed default instance is replaced with a fresh one. The flag set around New
			' lets the constructor store itself.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmDetails
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	
    ''' <summary>
    ''' The ID is left as passed, and cmdSave_Click inserts only when it is 0, so a new case should
    ''' arrive with ID 0.
    ''' </summary>
    Public Function NewDetails(ByRef Caso As CCaso) As Boolean
		
		mCaso = Caso
		mInitDone = True
		Me.ShowDialog()
		NewDetails = mSaved
		
	End Function
	
    Public Function EditDetails(ByRef Caso As CCaso) As Boolean
		
		mCaso = Caso
		' The fields are filled before mInitDone is set, so their TextChanged events leave
		' mModified False. Appending "" turns a Nothing name into an empty string.
		txtNombre.Text = Caso.Nombre & ""
		txtApellidos.Text = Caso.Apellidos & ""
        txtTitulo.Text = Caso.Caso
		txtDescripcion.Text = Caso.Descripcion
		mCaso.ID = Caso.ID
		mInitDone = True
		Me.ShowDialog()
		EditDetails = mSaved
		
	End Function
	
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        Dim rs As ADODB.Recordset
        Dim cn As ADODB.Connection
        Dim cmd As ADODB.Command
        Dim strSQL As String
        On Error GoTo ErrorHandler
        cn = New ADODB.Connection
        rs = New ADODB.Recordset

        ' A title and at least one name are required. For example, a blank Nombre with Apellidos
        ' "Ruiz" and a title passes, but a blank title always fails. The early exit leaves
        ' mModified True, which keeps the dialog open when the save was requested on closing.
        If (Trim(txtNombre.Text) = "" And Trim(txtApellidos.Text) = "") Or Trim(txtTitulo.Text) = "" Then
            MsgBox("Introduzca los datos necesarios", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        cn.Provider = "Microsoft.Jet.OLEDB.4.0"
        cn.Open("Data Source=.\crm.mdb")

        cmd = New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText

        If mCaso.ID = 0 Then
            strSQL = "INSERT INTO Casos (Nombre,Apellidos,Descripcion, Caso)"
            strSQL = strSQL & " VALUES (?, ?, ?, ?)"
            cmd.CommandText = strSQL
            ' ADO binds parameters to the ? markers by position, so the append order must match
            ' the column list. The size is the text length plus one, so empty text still gets size
            ' 1.
            cmd.Parameters.Append(cmd.CreateParameter("Nombre", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtNombre.Text) + 1, txtNombre.Text))
            cmd.Parameters.Append(cmd.CreateParameter("Apellidos", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtApellidos.Text) + 1, txtApellidos.Text))
            cmd.Parameters.Append(cmd.CreateParameter("Descripcion", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtDescripcion.Text) + 1, txtDescripcion.Text))
            cmd.Parameters.Append(cmd.CreateParameter("Caso", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtTitulo.Text) + 1, txtTitulo.Text))
            cmd.Execute()
            ' Run on the same connection right after the insert, so it returns the new row's
            ' AutoNumber. Storing it makes later saves from this dialog run the UPDATE branch.
            rs = cn.Execute("select @@Identity as ID")
            mCaso.ID = rs.Fields("ID").Value
        Else
            strSQL = "UPDATE Casos SET Nombre = ?,"
            strSQL = strSQL & "Apellidos = ?,"
            strSQL = strSQL & "Descripcion = ?,"
            strSQL = strSQL & "Caso = ?"
            strSQL = strSQL & "  WHERE ID= " & mCaso.ID
            cmd.CommandText = strSQL
            cmd.Parameters.Append(cmd.CreateParameter("Nombre", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtNombre.Text) + 1, txtNombre.Text))
            cmd.Parameters.Append(cmd.CreateParameter("Apellidos", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtApellidos.Text) + 1, txtApellidos.Text))
            cmd.Parameters.Append(cmd.CreateParameter("Descripcion", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtDescripcion.Text) + 1, txtDescripcion.Text))
            cmd.Parameters.Append(cmd.CreateParameter("Caso", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtTitulo.Text) + 1, txtTitulo.Text))
            cmd.Execute()
        End If


        ' This is reached only after the database write succeeded, because any error jumps to
        ' ErrorHandler first.
        mCaso.Nombre = txtNombre.Text
        mCaso.Apellidos = txtApellidos.Text
        mCaso.Caso = txtTitulo.Text
        mCaso.Descripcion = txtDescripcion.Text

        ' Clearing mModified here is what lets the Closing handler allow the form to close.
        PendingChanges(False)
        mSaved = True
CleanUp:
        ' Errors are ignored from here on, so closing objects that were never opened, such as rs
        ' in the update branch, does not stop the cleanup.
        On Error Resume Next
        cn.Close()
        rs.Close()
        cmd = Nothing
        cn = Nothing
        rs = Nothing
        Exit Sub
ErrorHandler:
        ' mSaved and mModified keep their values, so the caller sees no new save and closing still
        ' prompts.
        MsgBox(Err.Description)
        Resume CleanUp
	End Sub
	
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub
	
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
	
    Private Sub frmDetails_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		' Unsaved edits are offered for saving; the dialog stays open on Cancel or a failed save.
		If mModified Then
			Select Case MsgBox("¿Desea guardar los cambios?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
				Case MsgBoxResult.Yes
					cmdSave_Click(cmdSave, New System.EventArgs())
					' A successful save clears mModified and lets the form close. A validation or
					' database failure leaves it True and cancels the close. Answering No falls
					' through and closes without saving.
					eventArgs.Cancel = mModified
				Case MsgBoxResult.Cancel
					eventArgs.Cancel = True
			End Select
		End If
	End Sub
	
    Private Sub txtNombre_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNombre.TextChanged
		PendingChanges(True)
	End Sub
	
    Private Sub txtApellidos_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtApellidos.TextChanged
		PendingChanges(True)
	End Sub
	
    Private Sub txtTitulo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTitulo.TextChanged
		PendingChanges(True)
	End Sub
	
    Private Sub txtDescripcion_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescripcion.TextChanged
		PendingChanges(True)
	End Sub
	
	''' <summary>
	''' Calls are ignored until mInitDone is set. The save button is enabled only while changes are
	''' pending.
	''' </summary>
	Private Sub PendingChanges(ByRef status As Boolean)
		If mInitDone Then
			mModified = status
			cmdSave.Enabled = status
		End If
	End Sub
End Class
