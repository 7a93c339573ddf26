Friend Partial Class frmZissekiTouroku
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード"

    Public WithEvents cboKikanS As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboRiyouUmu As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboRiyuu As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboSaisyuu As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboSekouAddres As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboSyobunUmu As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboYouto As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboZyokyo As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cmdDel As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdHelp As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents fraDoryou As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents lblDKubun As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblDoryou As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblDosituName As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblDosituRei As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblHMoney As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblHanKubun As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblHatyu As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblHatyuKKind As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblKikan As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblRiyouUmu As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblRiyuu As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblSaisyuu As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblSyobunUmu As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblYouto As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblZyokyo As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lbltani As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lbltani1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lbltelkugiri As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtDoryou As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDosituName As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtFax As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtKikanE As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtKikanS As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtSonota1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtSonota2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTel As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
