''' <summary>
''' Both buttons pass Now.ToString to GetPCIdCode. The check in Button2 does not read HashCode; it
''' builds the expected code from the time of that click. An empty InputArea is ignored.
''' </summary>
Public Class LicKeysDialog
    ''' <summary>
    ''' Получим исходный код, на основе текущей даты и времени и отобразим его.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    '
    Dim lickey As New Site_Position_Monitoring_3.LicenseKey2
    '
    HashCode.Text = lickey.GetPCIdCode(Now.ToString, 8, False) ' отображение исходного кода с версией 2
    '
  End Sub
  ''' <summary>
  ''' Активация программы на основе присланного кода. Проверяется правильность кода и только затем выполняется записьв реестр. Результат - отображается.
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    '
    ' Проверяем, если пустая строка то ничего не делать, иначе выполняем всё остальное
    If Not (InputArea.Text = "") Then
      '
      Dim lickey As New Site_Position_Monitoring_3.LicenseKey2
      '
      If lickey.GetSharedCode(lickey.GetPCIdCode(Now.ToString(), 8, False)) = InputArea.Text Then
        '
        If lickey.PrepareThisPC() Then ' подготавливаем компьютер, то есть устанавливаем регистровые переменные
          '
          ActivationStatus.Text = "Активация успешно проведена." ' выводим сообщение об активации если успешно проведена
          ' The status text and colour change only on success. When PrepareThisPC returns False,
          ' the dialog stays as it was and shows no message.
          ActivationStatus.ForeColor = Color.DarkGreen
          '
          MsgBox("Активация успешно проведена.")
          ' Hide keeps this form undisposed, so showing it again keeps the success status.
          Me.Hide() ' скрываем текущее окно, ибо после активации нерабатывает пока.
          '
          '
        End If
        '
      Else
        '
        MsgBox("Код неверный, проверьте правильность ввода кода.")
        '
      End If
      '
    Else
      '
    End If
    '
  End Sub
  '
  '

  Private Sub LicKeysDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
  End Sub
End Class
