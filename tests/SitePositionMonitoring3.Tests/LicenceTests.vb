Imports Microsoft.Win32

''' <summary>Tab info and the forms beside MAIN: licence status, activation dialog, feedback and SuccessForm.</summary>
Public Class LicenceTests
    ''' <summary>
    ''' These are the licence status texts the main form may show. Assert.Contains needs an exact
    ''' match, so even the final period counts: the third and fifth entries differ only by it.
    ''' </summary>
    Shared ReadOnly Statuses As String() = {
        "Лицензионный ключ в порядке.",
        "Лицензионный ключ истёк или не обнаружен. Запросите новый лицензионный ключ.",
        "Продукт не активирован. Необходимо ввести лицензионный ключ.",
        "Продукт не активирован или лицензионный ключ поврежден. Запросите новый лицензионный ключ.",
        "Продукт не активирован. Необходимо ввести лицензионный ключ",
        "Продукт не активирован. Произошла ошибка при регистрации лицензионного ключа. Необходимо обратиться за поддержкой"}

    ''' <summary>
    ''' This is the subkey under HKEY_CURRENT_USER that holds the licence values. Registered reads
    ''' it, and RegistrationStampedInTheFutureIsCorrupted writes one value in it and then restores
    ''' it.
    ''' </summary>
    Const LicenceKey As String = "Software\Microsoft\System Application\System"

    ''' <summary>
    ''' Registered takes a snapshot of every value in the key as sorted "name=value" pairs joined by
    ''' ";", or "" when the key is absent. Sorting makes two snapshots comparable whatever order the
    ''' registry lists the names in.
    ''' </summary>
    Shared Function Registered() As String
        Using key = Registry.CurrentUser.OpenSubKey(LicenceKey)
            If key Is Nothing Then Return ""
            Return String.Join(";", key.GetValueNames().OrderBy(Function(n) n).Select(Function(n) n & "=" & CStr(key.GetValue(n))))
        End Using
    End Function

    <Fact>
    Sub FirstTickShowsTheStatusWithItsProgressWindow()
        Run(Sub()
                Dim captions As New List(Of String)
                AddHandler Forms.LoadingForm.TextChanged, Sub(sender, e) If Forms.LoadingForm.Visible Then captions.Add(Forms.LoadingForm.Text)
                Dim main = OpenMain()
                Assert.Contains(main.ActivationStatusMF.Text, Statuses)
                Assert.Equal(main.ActivationStatusMF.Text, Forms.LicKeysDialog.ActivationStatus.Text)
                Assert.Contains("Проверка лицензионных ключей", captions)
                Assert.False(Forms.LoadingForm.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub ActivationDialogShowsACodeRefusesAWrongOneAndIgnoresAnEmptyOne()
        Run(Sub()
                Dim main = OpenMain()
                main.TabControl1.SelectedTab = main.TabPage2
                main.Button1.PerformClick()
                Dim dialog = Forms.LicKeysDialog
                Assert.True(dialog.Visible)
                ' In the dialog, Button1 fills HashCode with this machine's code, which the
                ' assertion fixes at 8 characters.
                dialog.Button1.PerformClick()
                Assert.Equal(8, dialog.HashCode.Text.Length)

                Dim before = Registered()
                dialog.InputArea.Text = "wrong"
                ' The snapshots taken before and after must be equal, which proves a rejected code
                ' writes nothing to the licence key.
                Assert.Equal({"Код неверный, проверьте правильность ввода кода."}, MessagesOf(Sub() dialog.Button2.PerformClick()))
                Assert.Equal(before, Registered())

                dialog.InputArea.Text = ""
                ' An empty code shows no message at all and leaves the dialog open, unlike a wrong
                ' code.
                Assert.Empty(MessagesOf(Sub() dialog.Button2.PerformClick()))
                Assert.True(dialog.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub FeedbackIsDisabledWhenTheLicenceServerRefusesAndAClickClearsThePlaceholder()
        Run(Sub()
                Dim main = OpenMain()
                Assert.False(New LicenseKey2().isFtpAvailable())
                Assert.False(main.BackConnect.Enabled)
                Assert.Equal("Напишите сообщение здесь.", main.BackConnectText.Text)
                ' A TextBox has no public PerformClick, so the protected Control.OnClick is called
                ' by reflection to raise Click as a user's click would.
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.BackConnectText, {EventArgs.Empty})
                Assert.Equal("", main.BackConnectText.Text)
            End Sub)
    End Sub

    <Fact>
    Sub SuccessFormShowsItsMessageAndOkClearsAndCloses()
        Run(Sub()
                Dim form = Forms.SuccessForm
                form.ShowMessage("Готово")
                Assert.True(form.Visible)
                Assert.Equal("Готово", form.Text)
                Assert.Equal("Готово", form.Label1.Text)
                form.OK_Button.PerformClick()
                Assert.Equal("", form.Label1.Text)
                Assert.False(form.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub CodesDependOnlyOnTheirInputAndKeepTheirBounds()
        Dim keys As New LicenseKey2
        ' Equal inputs give equal codes. Omitting the length gives 1 to 8 characters, an empty
        ' date with length 50 still gives 9 to 50, True as the third argument gives digits only,
        ' and otherwise the code uses digits and capital letters.
        Assert.Equal(keys.GetPCIdCode("2026.01.02", 20), keys.GetPCIdCode("2026.01.02", 20))
        Assert.InRange(keys.GetPCIdCode("2026.01.02").Length, 1, 8)
        Assert.InRange(keys.GetPCIdCode("", 50).Length, 9, 50)
        Assert.Matches("^[0-9]+$", keys.GetPCIdCode("2026.01.02", 20, True))
        Assert.Matches("^[0-9A-Z]+$", keys.GetPCIdCode("2026.01.02", 20))

        Dim sharedCode = keys.GetSharedCode("ABCD1234")
        Assert.Equal(sharedCode, keys.GetSharedCode("ABCD1234"))
        Assert.Matches("^[0-9]{1,10}$", sharedCode)
    End Sub

    <Fact>
    Sub RegistrationStampedInTheFutureIsCorrupted()
        Dim keys As New LicenseKey2
        ' KeyNameTimeStamp is a private instance field of LicenseKey2. It is read by reflection so
        ' the test writes to the very registry value name that PrepareThisPC checks.
        Dim stampName = CStr(GetType(LicenseKey2).GetField("KeyNameTimeStamp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(keys))
        Dim before = RegEditor.ReadKey(LicenceKey, stampName)
        RegEditor.CreateKey(LicenceKey)
        RegEditor.WriteKey(LicenceKey, stampName, StringWorker.GetDTString(Date.Now.AddDays(30)))
        Try
            Run(Sub() Assert.Equal(LicenseKey2.MachineStatus.Corrupted, keys.PrepareThisPC()))
        Finally
            Using key = Registry.CurrentUser.OpenSubKey(LicenceKey, True)
                If String.IsNullOrEmpty(before) Then key.DeleteValue(stampName) Else key.SetValue(stampName, before)
            End Using
        End Try
    End Sub

    <Fact>
    Sub StringHelpersUsedByTheCodes()
        Assert.Equal("cba", StringWorker.Reverse("abc"))
        Assert.Equal("", StringWorker.Reverse(""))
        Assert.Equal("bc", StringWorker.AddOffset("ab"))
        ' AddOffset shifts each character by 1 by default. With 2, 'a' becomes 'c' but 'я' stays
        ' 'я'. AddNoise then interleaves the noise, repeating it as needed: a x b y c x.
        Assert.Equal("cя", StringWorker.AddOffset("aя", 2))
        Assert.Equal("axbycx", StringWorker.AddNoise("abc", "xy"))
        Assert.Equal("12", StringWorker.SaveOnlyAvailableChars("a1b2", "0123456789"))
        Assert.Equal("", StringWorker.SaveOnlyAvailableChars("", "0123456789"))
        ' With seed Chr(5), "abcdef" becomes "cabdef". The next two lines show that Randomize1
        ' depends only on its inputs and only reorders characters.
        Assert.Equal("cabdef", StringWorker.Randomize1("abcdef", Chr(5)))
        Assert.Equal(StringWorker.Randomize1("abcdef", "seed"), StringWorker.Randomize1("abcdef", "seed"))
        Assert.Equal("abcdef", String.Concat(CStr(StringWorker.Randomize1("abcdef", "seed")).OrderBy(Function(c) c)))
        ' StaticLenChar pads on the left with zeros up to the given length but never shortens a
        ' longer string.
        Assert.Equal("07", StringWorker.StaticLenChar("7", 2))
        Assert.Equal("123", StringWorker.StaticLenChar("123", 2))
    End Sub
End Class
