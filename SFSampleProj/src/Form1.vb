Imports System.Windows.Forms
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI.Windows.Forms

Public Class Form1

  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    CustomersBO1.FillTOP100()
  End Sub

  Private Sub CustomersBO1_Navigated(ByVal e As MicroFour.StrataFrame.Business.NavigatedEventArgs) Handles CustomersBO1.Navigated
    ' Each move to another customer reloads the orders for that customer's primary key; with no
    ' customer left there is no key to read.
    If CustomersBO1.Count > 0 Then OrdersBO1.FillByParentPrimaryKey(CustomersBO1.cust_pk)
  End Sub

End Class
