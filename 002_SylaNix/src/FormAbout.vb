''' <summary>
''' Shows a dialog with the application's assembly details and the license terms, in either an
''' "About" layout or a license layout. setLicenseMode and unsetLicenseMode switch between them by
''' collapsing or showing the info panel, re-docking the terms box and enabling or disabling the
''' acceptance checkbox. The Load handler picks the window title from that collapsed state, so the
''' mode should be set before the form is shown. The width is reset to 427 on load, and the license
''' button toggles the form between 427 and 810 pixels wide.
''' </summary>
Public NotInheritable Class FormAbout
    Public Const LICENSE As String = "License Terms:" & vbCrLf & vbCrLf & "THIS SOFTWARE AND THE ACCOMPANYING FILES ARE PROVIDED 'AS IS' AND WITHOUT WARRANTIES AS TO PERFORMANCE OF MERCHANTABILITY OR ANY OTHER WARRANTIES, WHETHER EXPRESSED OR IMPLIED." & vbCrLf & vbCrLf & "THE SOFTWARE FOLLOWS A PAY-PER-USE PARADIGM, i.e. the user needs to buy credits to be able to use it (please go to www.valnenex-software.com for this). The software usage implies a regular Internet connection with VALNENEX-software web portal for debit/credit management. HOWEVER, IS NOT TRANSFERED ANY KIND OF CLINICAL OR ADMINISTRATIVE INFORMATION." & vbCrLf & vbCrLf & "If the user does not have credits and/or has no network connection, the software can work in DEMO Mode. In this mode, the application STAMPS THE WORDS 'Demo' OVER EVERY PDF REPORT PRODUCED." & vbCrLf & vbCrLf & "Because of the various hardware and software environments into which ValbeNex may run, NO WARRANTY OF FITNESS TO ANY PARTICULAR PURPOSE IS OFFERED." & vbCrLf & vbCrLf & "Good data processing procedures dictates that this program must be thoroughly tested with non-critical data before relying on it. The user assumes the entire risk of using the program. The user must always validate the quality of produced information. The user must ensure that ValbeNex usage is compliant with Local and/or National Legislation.  ANY LIABILITY OF THE SELLER IS LIMITED EXCLUSIVELY TO PRODUCT REPLACEMENT OR REFUND OF CURRENT CREDITS." & vbCrLf & vbCrLf & "This software is a reporting tool and IT DOES NOT PROVIDE ANY KIND OF AUTOMATIZED DIAGNOSIS." & vbCrLf & vbCrLf & "ANY ILLEGAL USE OF THIS SOFTWARE OR ADULTERATION OF CREDITS MECHANISM IS CONSIDERED AS SOFTWARE PIRACY."

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FormAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 427 is the narrow layout. ButtonLicenseTerms_Click treats any width under 500 as narrow,
        ' so starting here makes the first click widen the form.
        Me.Width = 427
        ' The title is read only once, at load time, so a later call to setLicenseMode or
        ' unsetLicenseMode leaves the title unchanged.
        If SplitContainer1.Panel1Collapsed Then
            Text = "License Agreement"
        Else
            Text = "About"
        End If
        ' These values come from the assembly attributes exposed through My.Application.Info.
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName
        TextBoxDescription.Text = My.Application.Info.Description
        ' Clearing before appending keeps a single copy of the terms if Load runs again when the
        ' same instance is re-shown.
        TextBoxLicenseTerms.Clear()
        TextBoxLicenseTerms.AppendText(LICENSE)
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The label's own text is handed to the shell, so it must be something the shell can open.
        ' Any failure from Process.Start is not caught here.
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub

    Private Sub TableLayoutPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel.Paint

    End Sub

    Private Sub ButtonLicenseTerms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLicenseTerms.Click
        ' For example, at 427 the box fills the form and the width becomes 810. The next click
        ' sees 810, docks the box back to the top and restores 427.
        If Me.Width < 500 Then
            TextBoxLicenseTerms.Dock = DockStyle.Fill
            Me.Width = 810
        Else
            TextBoxLicenseTerms.Dock = DockStyle.Top
            Me.Width = 427
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Public Sub setLicenseMode()
        ' License mode hides the info panel and enables the checkbox so the terms can be
        ' acknowledged.
        SplitContainer1.Panel1Collapsed = True
        TextBoxLicenseTerms.Dock = DockStyle.Top
        CheckBoxLicenceTerms.Enabled = True
    End Sub


    Public Sub unsetLicenseMode()
        ' This reverses setLicenseMode, restoring the info panel and locking the checkbox.
        SplitContainer1.Panel1Collapsed = False
        TextBoxLicenseTerms.Dock = DockStyle.Fill
        CheckBoxLicenceTerms.Enabled = False
    End Sub

End Class
