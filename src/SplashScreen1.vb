''' <summary>
''' Shows the license terms when the form appears and keeps Form1 disabled until the user answers.
''' Accepting writes a marker file and downloads the food database. It then either opens Form26,
''' when Config1 holds neither tax-mode value, or re-enables Form1 and runs Kyodaku_Kakunin and
''' Zei_Settei. Declining ends the process.
''' </summary>
Public NotInheritable Class SplashScreen1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            My.Computer.FileSystem.CreateDirectory(AppDataDir)
            ' File number 4 is closed in the Finally block on every path, including the Exit Sub
            ' after Me.Close and any exception.
            FileOpen(4, KyodakuDoneFile, OpenMode.Output)
            PrintLine(4, "Kyodakued" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ":*done*:")
            ' Config1 is checked against the tax-excluded and tax-included settings. Any other
            ' value sends the user to Form26 instead of re-enabling Form1.
            If Config1 <> "税抜き" And Config1 <> "税込み" Then
                Fooddb_Download()
                Form26.Show()
                Form26.Activate()
            Else
                Fooddb_Download()
                ' Form1 was disabled when this dialog was shown, so only this branch re-enables
                ' it.
                Form1.Enabled = True
                Kyodaku_Kakunin()
                Zei_Settei()
            End If
            Me.Close()
            Exit Sub
        Catch ex As Exception
            ' On failure the message is shown and Me.Close is skipped, so the dialog stays open
            ' for another attempt.
            MsgBox(ex.Message)
        Finally
            FileClose(4)
        End Try

    End Sub

    ''' <summary>
    ''' End stops the whole application at once, so declining never reaches Form1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub SplashScreen1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Try
            ' ProName is spliced into the license text in two places.
            Dim Kianwa As String = "「本ソフトウェア」を使用する前に、以下の使用許諾条件を必ずお読みください。" & vbCrLf & vbCrLf & vbCrLf &
            "株式会社brimevel(以下、当社といいます。)は、お客様が、当社、または当社と契約した販売者が表示する対価を当社、または当該販売者に支払い、かつ以下の使用許諾条件をよく読み、同意した場合にのみ、お客様が、「本ソフトウェア」を、以下の使用許諾条件の範囲内で、使用することを許諾します。" & vbCrLf &
            "お客様が「本ソフトウェア」を使用した場合は、以下の使用許諾条件に同意したとみなします。" & vbCrLf & vbCrLf & vbCrLf &
            "使用許諾条件" & vbCrLf & vbCrLf & vbCrLf & "１）定義" & vbCrLf &
            "「本ソフトウェア」とは、当社が開発した「" & ProName & "」を商品名とする、パソコン上で動くソフトウェアをいいます。" & vbCrLf & vbCrLf & vbCrLf &
           "２）使用許諾範囲" & vbCrLf &
           "１．お客様は、「本ソフトウェア」のコピーをコンピュータにインストールし、年間ライセンスを購入することで、「本ソフトウェア」を使用することができます。" & vbCrLf & vbCrLf &
           "２．「本ソフトウェア」のコピーは、" & ProName & "の公式サイトからダウンロードすることで入手することができます。" & vbCrLf & vbCrLf &
           "３．年間ライセンスは、当社、または当社と契約した販売者に購入の意思を示し、その対価を当社、または当社と契約した販売者に支払うことにより入手することができます。" & vbCrLf & vbCrLf & vbCrLf &
           "３）禁止事項" & vbCrLf &
           "お客様は、２）の使用許諾範囲を超えて、「本ソフトウェア」の使用、複製、配布、賃貸、貸与等をすることは、一切できません。お客様が、２）の使用許諾範囲を超えて、「本ソフトウェア」の使用、複製、配布、賃貸、貸与等をすることは、明白で重大な違法行為となりますので、くれぐれもご注意ください。" & vbCrLf & vbCrLf & vbCrLf &
           "４）著作権" & vbCrLf &
           "「本ソフトウェア」、およびそのすべての複製物は、その著作権を、当社が有しています。" & vbCrLf & vbCrLf & vbCrLf &
           "５）責任の範囲" & vbCrLf &
           "１．「本ソフトウェア」に万が一、重大な不具合が発見された場合は、当社は、速やかにその修正版を作成し、インターネットを通して、お客様が当該修正版を入手できる環境を実現することで、その保証責任を果たしたものとします。ただし、「本ソフトウェア」のバージョンアップが行われたときは、修正版の作成は、新バージョンに対して行われるものとし、「本ソフトウェア」のバージョンアップが行われたあともなお旧バージョンを使用しているお客様に対しては行われないものとします。インターネットへの接続環境の実現は、お客様の費用と責任において行うものとします。" & vbCrLf & vbCrLf &
           "２．「本ソフトウェア」の使用により、万が一お客様に何らかの損害が発生したとしても、当社と当社と契約した販売者は、その責任を負わないものとします。" & vbCrLf & vbCrLf & vbCrLf &
           "５）準拠法" & vbCrLf &
           "本使用許諾契約は、日本国の法律に準拠するものとし、本使用許諾契約から生じるまたは本使用許諾契約に関連する訴訟、訴訟手続きについては、東京地方裁判所を第１審の専属的合意管轄裁判所とします。"
            TextBox1.Text = Kianwa


            ' Form1 stays disabled until Button1 accepts the terms.
            Form1.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            FileClose(1)
        End Try

    End Sub
End Class
