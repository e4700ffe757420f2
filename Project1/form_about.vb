' Fills a label with program information on load and closes on OK. DefInstance keeps one shared
' form and builds a new one once the old one is disposed, for instance after Close.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
Friend Class form_about
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As form_about
	Private Shared m_InitializingDefInstance As Boolean
	Dim InfoStr As String
	
	Public Sub New()
		MyBase.New()
		' A new form becomes the default only while DefInstance is creating it or when it is the
		' entry-point type; the Catch covers an assembly without an entry point.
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
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	Public Shared Property DefInstance() As form_about
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag lets the constructor take the new form as the default before this
				' assignment completes.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New form_about()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As form_about)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Private Sub form_about_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		InfoStr = "Visual DCL Version 2005 (build 1.00)" & vbNewLine & "copyright 2000-2005 Sample Works, Jane Doe" & vbNewLine & "www.sampleworks.example"
		
		displayInfo.Text = InfoStr
		
	End Sub
	
	
	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		
		Me.Close()
		
	End Sub
End Class
