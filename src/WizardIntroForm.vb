Imports System.IO
Public Class WizardIntroForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Cursor = Cursors.WaitCursor

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        ' Example: a drive letter of "C:" gives "C:\CDSS\DATA\STATECUWIZARD"; the letter must not
        ' end in a backslash.
        datapath = installation_drive_letter & "\CDSS\DATA\STATECUWIZARD"
        ' A drive-less (POSIX) installation gets the rooted "/CDSS/DATA/STATECUWIZARD" that the path tests take as absolute.
        If installation_drive_letter = "" Then datapath = Replace(datapath, "\", "/")
        ' CreateDirectory also makes any missing parent folders, so the whole path is built on a
        ' fresh drive.
        If My.Computer.FileSystem.DirectoryExists(datapath) = False Then My.Computer.FileSystem.CreateDirectory(datapath)

        ' load analysis choose form and save cu dir
        WizardChooseAnalysisTypeForm.Show()

        Me.Close()  ' me = this form

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        ' give control back to initfm 
        initfm.Show()
        Me.Close()  ' me = this form
    End Sub

    Private Sub WizardIntroForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'clear all datatables
        If bClearDataTables() = True Then
            'ok
        Else
            ' End stops the whole program, not just this form, whenever the tables cannot be
            ' cleared.
            MsgBox("statecui.exe internal error. error clearing data tables. WizardIntroForm_Load")
            End
        End If

        ToolTip1.SetToolTip(Me.OK_Button, "Proceed to the Wizard analysis options form.")
        ToolTip1.SetToolTip(Me.Cancel_Button, "Exit the StateCU Wizard.")
    End Sub
End Class
