''' <summary>
''' Holds every interface text as a public field. The initializers hold the Japanese set, so texts
''' are Japanese until Menu_japanese or Menu_english runs. Fields that neither Sub reassigns stay
''' the same in both languages: Update_Day, Limit_donation, Auther, MailtoAdress and the LN_ fields.
''' </summary>
Module MSG
    ''' <summary>
    ''' There is no initializer and neither language Sub assigns this, so it is Nothing until set
    ''' elsewhere.
    ''' </summary>
    Public Update_Day As String
    Public Title As String = "TODOChecker4"
    ''' <summary>
    ''' In Japanese, LSMSG2 says the date is invalid and that license authentication cannot proceed.
    ''' The English text that Menu_english assigns keeps only the first of those two statements.
    ''' </summary>
    Public LSMSG2 As String = "日付情報が不正です。ライセンス認証できません。"
    ''' <summary>
    ''' LSMSG3 asks the user to download the store version and then buy the add-on, while LSMSG5
    ''' asks only for the add-on. The English forms of both end with a trailing space that the
    ''' Japanese forms lack, so code that compares or trims these texts sees different endings per
    ''' language.
    ''' </summary>
    Public LSMSG3 As String = "本ソフトを気に入っていただけたなら、ストアアプリ版をダウンロードいただき、アドオンライセンスを取得して寄付をお願いします。"
    Public LSMSG4 As String = "Windows10以降でご利用いただくには、Microsoft Storeよりストアアプリ版をダウンロードしてください。"
    Public LSMSG5 As String = "本ソフトを気に入っていただけたなら、アドオンライセンスを取得して寄付をお願いします。"
    Public Limit_donation As Integer = 1
    Public LN_donation As String = "<DONATION_LICENSE_KEY>"
    Public LN_corp As String = "<CORPORATE_LICENSE_KEY>"

    ''Version4.4時点に利用
    Public URL_donation As String = "http://www.tasklist-help.example/download.html"
    ''' <summary>
    ''' URL_help and URL_download are replaced per language by the two Subs. URL_download must stay
    ''' declared above VMSG8, which reads it at initialization.
    ''' </summary>
    Public URL_help As String = "http://www.tasklist-help.example/index_jp.html"
    Public URL_download As String = "http://www.tasklist-help.example/download.html"

    Public Auther As String = "T.S"

    ''' <summary>
    ''' This field holds the http address of a contact page, not a mail address. Both language Subs
    ''' leave it alone, so the same page serves Japanese and English users.
    ''' </summary>
    Public MailtoAdress As String = "http://www.tasklist-help.example/contact.html"
    ''' <summary>
    ''' StartMSG to Savefile are single words or short sentences that both Subs reassign. Their
    ''' English forms are generally longer than the Japanese ones, so any control sized to fit these
    ''' texts has to allow for the longer set.
    ''' </summary>
    Public StartMSG As String = "すでに起動しています。"
    Public Info As String = "お知らせ"
    Public Yesno As String = "確認"
    Public Warning As String = "警告"
    Public Newfile As String = "新規作成"
    Public Openfile As String = "開く"
    Public Savefile As String = "保存"
    ''' <summary>
    ''' NULLM, OKM and NGM are each one full-width symbol in Japanese. In English they become "-",
    ''' "OK" and "NG", which are one, two and two ASCII characters. A cell or column sized for the
    ''' symbols therefore changes how much room it needs when the language changes.
    ''' </summary>
    Public NULLM As String = "―"
    Public OKM As String = "○"
    Public NGM As String = "×"
    Public MSG1 As String = "ソフトウェアのバージョンが更新されました。設定情報を初期化します。"
    Public MSG2 As String = "ファイルの更新ができません。アクセス権を確かめてください。"
    ''' <summary>
    ''' The leading dot here is the half-width katakana middle dot, the same one that starts SMSG2
    ''' to SMSG6. MSG71 uses the full-width dot instead. In English every one of these turns into a
    ''' hyphen, so a lookup by first character has to expect different characters per language.
    ''' </summary>
    Public MSG3 As String = "･期限切れタスクはありません。"
    Public MSG4 As String = "対象は既に削除されました。"
    Public MSG5 As String = "対象を削除しますか？"
    ''' <summary>
    ''' The forbidden character is written inside a VB string literal, so the apostrophe is plain
    ''' text here and does not start a comment. The English MSG6 quotes the same character inside
    ''' square brackets instead of the 「」 corner brackets.
    ''' </summary>
    Public MSG6 As String = "「'」は、禁則文字で利用できません。他の文字列に変更してください。"
    ''' <summary>
    ''' The 64-byte figure is written out in both the Japanese and the English text. If the name
    ''' length limit is changed anywhere, both strings need the same edit, or the message will state
    ''' a limit the program does not apply.
    ''' </summary>
    Public MSG7 As String = "名称は64byteまでです。他の文字列に変更してください。"
    Public MSG8 As String = "【マーク】を設定するには、このセルをマウスでドラッグし、左の指定したいマークにドロップして下さい。"
    Public MSG9 As String = "区切りは、項目名を変更できません。メモを記載する場合には記録欄に記載してください。"
    ''' <summary>
    ''' Two sentences are joined with vbCrLf, so the dialog shows two lines. The hour range 1 to 24
    ''' is written with a full-width wave dash, and the English form writes it as "1-24".
    ''' </summary>
    Public MSG10 As String = "【時間】を設定するには、このセルをマウスでドラッグし、左下カレンダーの指定したい日付（1～24）にドロップして下さい。" & vbCrLf & "時間を設定した後に、【時間】セルをダブルクリックすることにより10分単位で分を指定して下さい。"
    Public MSG11 As String = "【期限】を設定するには、このセルをマウスでドラッグし、左下カレンダーの指定したい日付にドロップして下さい。"
    ''' <summary>
    ''' In Japanese, MSG12 differs from MSG11 only by the extra words 曜日の, which say the target is
    ''' the date of a weekday. Both are plain texts, and nothing in this module picks between them.
    ''' </summary>
    Public MSG12 As String = "【期限】を設定するには、このセルをマウスでドラッグし、左下カレンダーの指定したい曜日の日付にドロップして下さい。"
    Public MSG13 As String = "適切な値を入力してください。"
    Public MSG14 As String = "今までの記録が破棄されます。よろしいですか？"
    Public MSG15 As String = "データファイルを作成します。チームでTODOを共有するには、データファイルを作成したフォルダを共有し、それぞれのユーザからデータファイルにログインしてください。"
    Public MSG16 As String = "ファイルに共有違反があります。"
    Public MSG17 As String = "OS起動時に指定したデータファイルに自動ログインする場合には、現在のファイルをスタートアップに登録する必要があります。自動ログインを設定しますか？"
    Public MSG18 As String = "指定したデータファイルをお気に入りに登録しますか？"

    ''' <summary>
    ''' The Japanese MSG19 has four lines joined by three vbCrLf. The English one has three lines
    ''' joined by two and does not include the last line, which is about dragging the item-name cell
    ''' to move a schedule.
    ''' </summary>
    Public MSG19 As String = "作業日付を選択し下さい" & vbCrLf & "未実施の「予定」がある日付は太字で表示されます" & vbCrLf & _
        "【期限】を設定するには、【期限】セルを指定したい日付にドラッグ＆ドロップして下さい" & vbCrLf & _
        "「予定」を変更するには、【項目名】セルを変更したい日付にドラッグ＆ドロップして下さい"

    ''' <summary>
    ''' MSG20 and MSG21 are two lines each in Japanese, with a heading sentence, vbCrLf, and then a
    ''' usage hint. Their English forms are a single sentence with no vbCrLf.
    ''' </summary>
    Public MSG20 As String = "タスク種別を選択して下さい" & vbCrLf & "定期タスクは日付毎に作業結果を記録できます。期限を設定すると期限になったら付箋で教えてくれます。"
    Public MSG21 As String = "作業カテゴリーを選択して下さい" & vbCrLf & "【項目】を移動するには、【項目名】セルを移動したいノードへドラッグ＆ドロップして下さい"
    Public MSG22 As String = "指定した場所へは、保存できません。別の場所を指定してください。"
    Public MSG25 As String = "リンク先のファイルにアクセスできません。ファイルへのパスを確認してください。"
    Public MSG26 As String = "すでにお気に入りに存在します。"
    Public MSG27 As String = "保存したファイルを開きますか？"
    Public MSG28 As String = "現在、ログイン中のユーザがいます。最適化できませんでした。"
    Public MSG29 As String = "データベースを最適化しました。バックアップファイルは、次のフォルダに保存されました。"
    Public MSG30 As String = "通常使うプリンタが有効ではありません。"
    Public MSG31 As String = "指定されたファイルは、認識できる形式ではありません。ACCESSよりファイルを復元するか、バックアップファイルより復元してください。"
    ''' <summary>
    ''' The settings file name is written literally in the text. The English form puts the name in
    ''' square brackets, so renaming that file means editing both language texts.
    ''' </summary>
    Public MSG32 As String = "環境ファイルを読み込めません。TODOchecker.iniファイルを一度削除してください。"
    Public MSG33 As String = "起動できません。【記録】欄に記載されているURL、またはファイルパス、メールアドレス、起動パスを確かめてください。"
    Public MSG34 As String = "新しいカテゴリ"
    Public MSG35 As String = "今日の予定へ"
    Public MSG37 As String = "新しいタスク"
    ''' <summary>
    ''' MSG38 ends with a space in both languages, and the English form reads "th day ". Text placed
    ''' after it is therefore already separated from it.
    ''' </summary>
    Public MSG38 As String = "日 "
    ''' <summary>
    ''' MSG39 to MSG45 run Sunday to Saturday. Each starts with a colon and ends with a space, and
    ''' the English set keeps that form.
    ''' </summary>
    Public MSG39 As String = ":日曜日 "
    Public MSG40 As String = ":月曜日 "
    Public MSG41 As String = ":火曜日 "
    Public MSG42 As String = ":水曜日 "
    Public MSG43 As String = ":木曜日 "
    Public MSG44 As String = ":金曜日 "
    Public MSG45 As String = ":土曜日 "
    ''' <summary>
    ''' MSG46 to MSG50 and MSG64 start with a filled square in Japanese and with an asterisk in
    ''' English. MSG51 is the only one of them ending in a colon, full-width here and ASCII in
    ''' English, while MSG64 is the same heading without the colon.
    ''' </summary>
    Public MSG46 As String = "■メモ"
    Public MSG47 As String = "■TODO"
    Public MSG48 As String = "■日次タスク"
    Public MSG49 As String = "■週次タスク"
    Public MSG50 As String = "■月次タスク"
    Public MSG51 As String = "■スケジュール："
    ''' <summary>
    ''' MSG52 and MSG53 hold the same words as EMSG13 and EMSG10 in both languages, but they are
    ''' separate fields. Editing one pair does not change the other.
    ''' </summary>
    Public MSG52 As String = "時間"
    Public MSG53 As String = "期限"
    Public MSG54 As String = "カテゴリー選択"
    Public MSG55 As String = "期限指定"
    Public MSG56 As String = "日付選択"
    Public MSG57 As String = "時間指定"
    Public MSG58 As String = "予定移動"

    Public MSG59 As String = "クリップボードにコピーできません。【記録】欄に記載されている文字を確かめてください。"
    Public MSG60 As String = "【マーク】を設定するには、【マーク】セルをマウスでドラッグし、指定したいマークにドロップして下さい。"
    ''' <summary>
    ''' MSG63 is a full-width colon in Japanese and an ASCII colon in English, so the width and the
    ''' byte length of this separator both depend on the language.
    ''' </summary>
    Public MSG63 As String = "："
    Public MSG64 As String = "■スケジュール"
    Public MSG65 As String = "予定しているタスクが全て完了しています。お疲れ様でした！"
    Public MSG66 As String = "以下のタスクが未実施です。終了してもよろしいですか？"
    Public MSG67 As String = "予期せぬエラーが発生しました。" & vbCrLf & "アプリケーションの再起動を試みます。"
    ''' <summary>
    ''' MSG68 starts with the particle に and has no subject, so it reads as the second half of a
    ''' sentence. The English form starts with a space for the same reason.
    ''' </summary>
    Public MSG68 As String = "に以下のタスクを完了しました。"
    Public MSG69 As String = "起動時間"
    Public MSG70 As String = "終了時間"
    ''' <summary>
    ''' This is the full-width katakana middle dot, a different character from the half-width dot
    ''' that starts MSG3 and SMSG2 to SMSG6. In English it is a hyphen.
    ''' </summary>
    Public MSG71 As String = "・"
    Public MSG72 As String = "指定したファイルは、データ形式が異なります。出力したファイル形式のファイルを指定してください。"
    Public MSG73 As String = "簡単なチュートリアルを実施しますか？" & vbCrLf & "チュートリアルが終わった後は、ファイルメニューから「データファイルを初期化」できます。"
    ''' <summary>
    ''' MSG74 to MSG77 keep the same two-digit prefixes in English, so an ordinal string sort puts
    ''' the four names in the same order in either language.
    ''' </summary>
    Public MSG74 As String = "01_メールアドレス"
    Public MSG75 As String = "02_ブックマーク"
    Public MSG76 As String = "03_フォルダパス"
    Public MSG77 As String = "04_クリップボード"


    Public VMSG1 As String = "ユーザ名を入力してください。"
    Public VMSG2 As String = "ライセンスキーを入力してください。"
    Public VMSG3 As String = "ライセンスキー登録が完了しました。"
    Public VMSG4 As String = "ライセンスキーは認識できませんでした。もう一度入力してください。"
    Public VMSG5 As String = "紹介メールを送信しました。ご紹介いただきありがとうございました。"
    ''' <summary>
    ''' VMSG7 begins with the honorific さん and holds no name, so the text is only complete with
    ''' something placed in front of it. The English form starts with a space for the same reason.
    ''' </summary>
    Public VMSG7 As String = "さんからのソフト紹介"
    ''' <summary>
    ''' This text is built from Title and URL_download when the field is initialized. Module fields
    ''' initialize in declaration order, so both must stay declared above this line. A field
    ''' declared below would still be Nothing here and would add nothing to the text.
    ''' </summary>
    Public VMSG8 As String = "さんへ" & vbCrLf & vbCrLf & "トータルTODO管理ソフト「" & Title & "」のご紹介です。" & vbCrLf & "以下のリンクより" & Title & _
        "の機能を確認し、興味がありましたらダウンロードして利用してみてください。" & vbCrLf & vbCrLf & " " & URL_download & " " & vbCrLf & vbCrLf
    ''' <summary>
    ''' VMSG9 and VMSG10 are titles, and VMSG11 to VMSG16 are outcome texts. Both Subs reassign all
    ''' of them, and Menu_english uses shorter English wording.
    ''' </summary>
    Public VMSG9 As String = "Microsoft Store エラー"
    Public VMSG10 As String = "Microsoft Store メッセージ"
    Public VMSG11 As String = "すでに購入いただいております。"
    Public VMSG12 As String = "ご購入ありがとうございました。"
    Public VMSG13 As String = "キャンセルされました。"
    Public VMSG14 As String = "ネットワークエラーが発生しました。"
    Public VMSG15 As String = "サーバエラーが発生しました。"
    Public VMSG16 As String = "不明なエラーが発生しました。"

    ''' <summary>
    ''' The tray icon shows this text, so it must stay within NotifyIcon's 63-character limit. It is
    ''' 21 + 2 (CRLF) + 18 + 1 (null char) = 42 characters.
    ''' </summary>
    Public SMSG1 As String = "ホイールクリックするとお知らせを表示します" & vbCrLf & "（回数によりメッセージが変わります）" & vbNullChar
    ''' <summary>
    ''' SMSG2 to SMSG6 are the "nothing pending" lines, each starting with the same half-width dot
    ''' as MSG3. In English they start with a hyphen.
    ''' </summary>
    Public SMSG2 As String = "･期限間近のTODOはありません。"
    Public SMSG3 As String = "･未処理の日次タスクはありません。"
    Public SMSG4 As String = "･未処理の週次タスクはありません。"
    Public SMSG5 As String = "･未処理の月次タスクはありません。"
    Public SMSG6 As String = "･今日の予定はありません。"
    Public SMSG7 As String = "メールを送信できません。オプションメニューよりメール設定が正しいか確認してください。"
    ''' <summary>
    ''' The digits here are full-width. The English SMSG12 uses ASCII and ends with an ASCII colon.
    ''' </summary>
    Public SMSG12 As String = "あと１０分の予定："

    ''' <summary>
    ''' BMSG1 to BMSG10 repeat the texts of the Tb_limit, Tb_soonlimit, Tb_Dtask, Tb_Wtask,
    ''' Tb_Mtask, Tb_Stask and Tl_check buttons, plus a colon. For example, BMSG1 is Tb_limit's
    ''' 期限切れタスク followed by a full-width colon. Editing a button text without its BMSG leaves the
    ''' two out of step.
    ''' </summary>
    Public BMSG1 As String = "期限切れタスク："
    Public BMSG2 As String = "期限間近TODO："
    Public BMSG3 As String = "未処理の日次タスク："
    Public BMSG4 As String = "未処理の週次タスク："
    Public BMSG5 As String = "未処理の月次タスク："
    Public BMSG6 As String = "今日の予定："
    Public BMSG7 As String = "チェック済予定："
    Public BMSG8 As String = "未チェック予定："
    Public BMSG9 As String = "チェック済TODO："
    Public BMSG10 As String = "未チェックTODO："

    ''' <summary>
    ''' KMSG1 and KMSG10 are plain messages, while KMSG2 to KMSG9 are the theme names. Each language
    ''' Sub copies those names into kanri.ComboBox1 at its end.
    ''' </summary>
    Public KMSG1 As String = "データを登録します。"
    ''' <summary>
    ''' The eight theme names keep this same position in both languages. A stored combo index
    ''' therefore maps to the same theme whichever language was active when it was saved.
    ''' </summary>
    Public KMSG2 As String = "フレッシュ"
    Public KMSG3 As String = "クリアブルー"
    Public KMSG4 As String = "ツリーブラウン"
    Public KMSG5 As String = "ツープラトン"
    Public KMSG6 As String = "ダーク"
    Public KMSG7 As String = "ダークオレンジ"
    Public KMSG8 As String = "ダークブルー"
    Public KMSG9 As String = "ダークブラウン"
    Public KMSG10 As String = "ユーザ情報をリセットします。"

    ''' <summary>
    ''' FMSG1 is the only FMSG text not tied to a sticky-note menu item or to a send or receive
    ''' result.
    ''' </summary>
    Public FMSG1 As String = "該当の項目は、既にチェック済みか削除されました。"
    Public FMSG5 As String = "済みにしてはがす"
    Public FMSG6 As String = "済にする(日付が変わり未実施に戻ると再表示)"
    Public FMSG7 As String = "実施記録を編集する"
    Public FMSG8 As String = "はがす"
    ''' <summary>
    ''' FMSG3 is declared after FMSG8. These fields take plain literals and read no other field, so
    ''' their declaration order has no effect.
    ''' </summary>
    Public FMSG3 As String = "付箋送信"
    ''' <summary>
    ''' FMSG4 and FMSG10 begin with the particles へ and から and carry no subject. The English forms
    ''' begin with ": " instead, so in both languages the text reads as a tail after a name.
    ''' </summary>
    Public FMSG4 As String = "へ付箋を送信しました。"
    Public FMSG9 As String = "付箋受信"
    Public FMSG10 As String = "から付箋を受信しました。"
    Public FMSG11 As String = "付箋は届いていません。"

    ''' <summary>
    ''' The EMSG texts are reassigned by both Subs. EMSG6 to EMSG15 are single words, and EMSG17 and
    ''' EMSG18 are prefixes.
    ''' </summary>
    Public EMSG1 As String = "正しい順序で日付を指定してください。"
    Public EMSG2 As String = "エクスポートを開始します。よろしいですか？"
    ''' <summary>
    ''' The message names a replacement of two half-width spaces by a line feed, typed as Ctrl+J.
    ''' The bracketed pair must keep exactly two spaces, both here and in English, for the
    ''' instruction to be right.
    ''' </summary>
    Public EMSG3 As String = "データを出力しました。エクセルで復元する際にはシート全体を選択して、「  」（半角空白2個）を「」（改行記号：Ctrl+J）に置換してください。"
    ''' <summary>
    ''' EMSG4 is the same text as export.RadioButton2 in both languages. EMSG5 differs from
    ''' RadioButton3 in both, so they are not interchangeable.
    ''' </summary>
    Public EMSG4 As String = "未処理のみ出力"
    Public EMSG5 As String = "実施結果のみ出力"
    Public EMSG6 As String = "カテゴリー"
    Public EMSG7 As String = "項目名"
    Public EMSG8 As String = "実施"
    Public EMSG9 As String = "記録"
    Public EMSG10 As String = "期限"
    Public EMSG11 As String = "更新日"
    Public EMSG12 As String = "日付"
    Public EMSG13 As String = "時間"
    Public EMSG14 As String = "週"
    Public EMSG15 As String = "月"
    Public EMSG16 As String = "レポートを出力しました。"
    ''' <summary>
    ''' EMSG17 and EMSG18 end with an underscore in both languages, so anything appended after them
    ''' follows that separator.
    ''' </summary>
    Public EMSG17 As String = "作業記録_"
    Public EMSG18 As String = "作業レポート_"
    Public EMSG19 As String = "作業レポートはありません。"

    ''' <summary>
    ''' Title is read at initialization, so Title must stay declared above this field.
    ''' </summary>
    Public LMSG1 As String = Title & " タスク通知"
    ''' <summary>
    ''' LMSG2 starts with one vbCrLf and ends with two in both languages. It is framed by blank
    ''' lines wherever it is placed between other text.
    ''' </summary>
    Public LMSG2 As String = vbCrLf & "以下のタスクの期限になりました。速やかに実施してください。" & vbCrLf & vbCrLf
    ''' <summary>
    ''' Rewrites every language-dependent field to Japanese and pushes the texts into the forms'
    ''' controls. The values repeat the field initializers above, so a change to a Japanese text
    ''' goes in both places. It touches controls directly, so it must run on the thread that created
    ''' them. Strings copied out of these fields earlier are not refreshed by this call.
    ''' </summary>
    Public Sub Menu_japanese()
        Title = "TODOChecker4"
        LSMSG2 = "日付情報が不正です。ライセンス認証できません。"
        LSMSG3 = "本ソフトを気に入っていただけたなら、ストアアプリ版をダウンロードいただき、アドオンライセンスを取得して寄付をお願いします。"
        LSMSG4 = "Windows10以降でご利用いただくには、Microsoft Storeよりストアアプリ版をダウンロードしてください。"
        LSMSG5 = "本ソフトを気に入っていただけたなら、アドオンライセンスを取得して寄付をお願いします。"

        ''Version4.4時点に利用
        URL_donation = "http://www.tasklist-help.example/download.html"
        URL_help = "http://www.tasklist-help.example/index_jp.html"
        URL_download = "http://www.tasklist-help.example/download.html"

        ' The window caption takes Title, which is assigned first in this Sub.
        todomain.Text = Title
        ' The ampersand marks the next letter as the menu's access key, so Alt+F opens this menu.
        ' The English texts keep the same (&F), (&T), (&C), (&I), (&D), (&B) and (&O) letters, so
        ' the shortcuts do not change with the language.
        todomain.file.Text = "ファイル(&F)"
        todomain.f_new.Text = "データファイル作成"
        todomain.f_open.Text = "データファイルにログイン"
        todomain.f_save.Text = "名前を付けて保存"
        todomain.f_start.Text = "データファイル初期化"
        todomain.f_fefreshcopy.Text = "バックアップと最適化"
        todomain.f_close.Text = "ログアウト"
        start.C_close.Text = todomain.f_close.Text
        todomain.task_select.Text = "種別選択(&T)"
        todomain.t_before.Text = "前のタスク種別へ"
        todomain.t_next.Text = "次のタスク種別へ"
        todomain.tree_menu.Text = "カテゴリー編集(&C)"
        todomain.t_add.Text = "下の階層に追加"
        todomain.t_nam.Text = "名称の変更"
        todomain.t_dell.Text = "ツリーの削除"
        todomain.t_csv.Text = "データ出力"
        todomain.list_menu.Text = "項目編集・記録(&I)"
        todomain.l_add.Text = "項目の追加"
        todomain.l_nam.Text = "名称の変更"
        todomain.l_clear.Text = "名称のクリア"
        todomain.l_dell.Text = "項目の削除"
        todomain.l_up.Text = "上へ移動"
        todomain.l_down.Text = "下へ移動"
        todomain.l_line.Text = "区切り線追加"
        todomain.l_copy.Text = "項目の複製"
        todomain.l_fusen.Text = "付箋として貼り付ける"
        todomain.day_select.Text = "日付選択(&D)"
        todomain.d_before.Text = "前の日付へ"
        todomain.d_today.Text = "今日へ"
        todomain.d_next.Text = "次の日付へ"
        todomain.bookmark.Text = "お気に入り(&B)"
        todomain.b_add.Text = "お気に入りに追加"
        todomain.b_dell.Text = "お気に入りから削除"
        todomain.b_select.Text = "お気に入りを選択"
        todomain.option_help.Text = "オプション(&O)"
        todomain.edit.Text = "マスタ設定"
        todomain.S_help.Text = "紹介動画・バージョンアップ確認"
        start.C_help.Text = todomain.S_help.Text
        todomain.ver.Text = "バージョン情報・寄付のお願い"
        start.C_ver.Text = todomain.ver.Text

        todomain.ToolStripStatusLabel1.Text = "タスク種別選択"
        todomain.Tb_sch.Text = "予定帳"
        start.Cfu_sch.Text = todomain.Tb_sch.Text
        todomain.Tb_todo.Text = "TODO"
        start.Cfu_todo.Text = todomain.Tb_todo.Text
        todomain.Tb_memo.Text = "メモ帳"
        start.Cfu_memo.Text = todomain.Tb_memo.Text
        todomain.Tb_day.Text = "日報"
        start.Cfu_day.Text = todomain.Tb_day.Text
        todomain.Tb_week.Text = "週報"
        start.Cfu_week.Text = todomain.Tb_week.Text
        todomain.Tb_month.Text = "月報"
        start.Cfu_month.Text = todomain.Tb_month.Text
        start.Cfu_Create_fusen.Text = "付箋の新規作成"
        todomain.ToolStripStatusLabel5.Text = "付箋設定／受信・更新／レポート"
        ' Tbl_fusen and Tbl_fusenT are copied to start.C_fusen and start.C_fusenT. The send-target
        ' buttons Tbl_fusenORG to Tbl_fusenSP have no copies.
        todomain.Tbl_fusen.Text = "全表示"
        start.C_fusen.Text = todomain.Tbl_fusen.Text
        todomain.Tbl_fusenT.Text = "最前面"
        start.C_fusenT.Text = todomain.Tbl_fusenT.Text
        todomain.ToolStripStatusLabel6.Text = "付箋送信対象"
        ' The five target texts are 指定 followed by the four corners: upper right, lower right,
        ' upper left and lower left. Menu_english sets the same buttons in this order to ORG, U R,
        ' D R, U L and D L.
        todomain.Tbl_fusenORG.Text = "指定"
        todomain.Tbl_fusenRU.Text = "右上"
        todomain.Tbl_fusenRD.Text = "右下"
        todomain.Tbl_fusenLU.Text = "左上"
        todomain.Tbl_fusenLD.Text = "左下"
        todomain.Tbl_fusenSP.Text = "受信"
        todomain.Tf_refresh.Text = "更新"
        todomain.Tf_report.Text = "レポート"
        todomain.Tf_Lastreport.Text = "去年と比較"
        todomain.ToolStripStatusLabel2.Text = "カテゴリー選択"
        todomain.Tt_add.Text = "追加"
        ' Each Ct_ item copies the text of its Tt_ counterpart right after that counterpart is
        ' set. Tt_input_csv has no Ct_ copy.
        todomain.Ct_add.Text = todomain.Tt_add.Text
        todomain.Tt_nam.Text = "変更"
        todomain.Ct_nam.Text = todomain.Tt_nam.Text
        todomain.Tt_dell.Text = "削除"
        todomain.Ct_dell.Text = todomain.Tt_dell.Text
        todomain.Tt_csv.Text = "出カ"
        todomain.Ct_csv.Text = todomain.Tt_csv.Text
        todomain.Tt_input_csv.Text = "入カ"
        todomain.ToolStripStatusLabel3.Text = "項目編集・記録 (改行はShift+Enter)"
        todomain.Tl_add.Text = "追加"
        todomain.Cl_add.Text = todomain.Tl_add.Text
        todomain.Tl_nam.Text = "変更"
        todomain.Cl_nam.Text = todomain.Tl_nam.Text
        todomain.Tl_clear.Text = "クリア"
        todomain.Cl_clear.Text = todomain.Tl_clear.Text
        todomain.Tl_dell.Text = "削除"
        todomain.Cl_dell.Text = todomain.Tl_dell.Text
        todomain.Tl_up.Text = "上へ"
        todomain.Cl_up.Text = todomain.Tl_up.Text
        todomain.Tl_down.Text = "下へ"
        todomain.Cl_down.Text = todomain.Tl_down.Text
        todomain.Tl_line.Text = "区切り"
        todomain.Cl_line.Text = todomain.Tl_line.Text
        todomain.Tl_copy.Text = "複製"
        todomain.Cl_copy.Text = todomain.Tl_copy.Text
        ' Tl_cflg, Tl_sort and the buttons from Tl_print to Tl_gotodo are set alone, while the
        ' other Tl_ buttons also feed a Cl_ twin. A new Cl_ item needs its own copy line here and
        ' in Menu_english.
        todomain.Tl_cflg.Text = "済表示"
        todomain.Tl_sort.Text = "期限順"
        todomain.Tl_fusen.Text = "付箋"
        todomain.Cl_fusen.Text = todomain.Tl_fusen.Text
        todomain.Tl_print.Text = "印刷"
        todomain.Tl_start.Text = "起動"
        todomain.Tl_clip.Text = "クリップボード"
        ' In Japanese, this text is the same as MSG35. In English, Tl_todaywork is "To today's
        ' plan" and MSG35 is "Today plan", so the two are set separately.
        todomain.Tl_todaywork.Text = "今日の予定へ"
        todomain.Tl_alltodaywork.Text = "全て今日へ"
        todomain.Tl_gotodo.Text = "TODOへ"
        todomain.Tb_oneday.Text = "一日の予定"
        todomain.Tb_weekday.Text = "一週間の予定"
        todomain.Tb_monthday.Text = "一ヶ月の予定"
        todomain.Tb_limit.Text = "期限切れタスク"
        start.C_limit.Text = todomain.Tb_limit.Text
        todomain.Tb_Stask.Text = "今日の予定"
        start.C_Stask.Text = todomain.Tb_Stask.Text
        todomain.Tb_soonlimit.Text = "期限間近TODO"
        start.C_soonlimit.Text = todomain.Tb_soonlimit.Text
        todomain.Tb_Dtask.Text = "未処理の日次タスク"
        start.C_Dtask.Text = todomain.Tb_Dtask.Text
        todomain.Tb_Wtask.Text = "未処理の週次タスク"
        start.C_Wtask.Text = todomain.Tb_Wtask.Text
        todomain.Tb_Mtask.Text = "未処理の月次タスク"
        start.C_Mtask.Text = todomain.Tb_Mtask.Text
        todomain.Tl_checkS.Text = "チェック済予定"
        todomain.Tl_mcheckS.Text = "未チェック予定"
        todomain.Tl_checkT.Text = "チェック済TODO"
        todomain.Tl_mcheckT.Text = "未チェックTODO"
        ' The mark header uses half-width katakana, which keeps the column heading narrow. The
        ' English header "Mark" is also four characters.
        todomain.C1.HeaderText = "ﾏｰｸ"
        todomain.C2.HeaderText = "実施"
        todomain.C3.HeaderText = "項目名"
        todomain.C4.HeaderText = "期限"
        todomain.C5.HeaderText = "記録"
        todomain.C6.HeaderText = "日付"
        todomain.C7.HeaderText = "ソート順"
        todomain.ToolStripStatusLabel4.Text = "日付選択・期限指定"
        todomain.Tb_before.Text = "前へ"
        todomain.Tb_now.Text = "今日へ"
        todomain.Tb_next.Text = "次へ"

        var.Text = "バージョン情報・寄付のお願い"
        var.ToolStripStatusLabel2.Text = "バージョン情報"
        var.Label1.Text = "本ソフトを気に入っていただけたなら、ストアアプリ版をダウンロードいただき、ライセンスを取得して寄付をお願いします。"
        var.ColumnHeader1.Text = "項目"
        var.ColumnHeader2.Text = "内容"
        var.ToolStripStatusLabel3.Text = "友達へのソフトウェア紹介"
        var.Label6.Text = "本ソフトウェアを利用してみて気に入った方は、友達へ紹介してください。メール設定をされている方は、友達のメールアドレスを指定して紹介メールを送信いただけます。"
        var.Label7.Text = "友達のお名前"
        var.Label8.Text = "メールアドレス"
        var.Button4.Text = "紹介メールの送信"
        var.ToolStripStatusLabel1.Text = "寄付のお願い"
        ' RadioButton1 and RadioButton2 are a paid and free pair. Their texts change with the
        ' language, but nothing here changes which one is checked.
        var.RadioButton1.Text = "有料"
        var.RadioButton2.Text = "無料（メッセージ表示）"
        var.Label2.Text = "ユーザ名"
        var.Label3.Text = "ライセンスキー"
        var.Button3.Text = "ダウンロード"
        var.button1.Text = "ライセンス登録"
        var.button2.Text = "ライセンス削除"

        kanri.Text = "マスタ設定"
        kanri.TabPage2.Text = "基本設定"
        kanri.TabPage4.Text = "メール"
        kanri.TabPage5.Text = "付箋・3D"
        kanri.TabPage3.Text = "ホイール設定"
        kanri.TabPage1.Text = "デザイン設定"
        kanri.ToolStripStatusLabel2.Text = "基本設定"
        kanri.CheckBox0.Text = "ポップアップヘルプを表示する"
        kanri.CheckBox9.Text = "最小化して起動する"
        ' Label3, Label10, Label6, Label8, Label13, Label11 and Label5 begin with two full-width
        ' spaces in Japanese and with none in English. The Japanese widths set below are for the
        ' padded texts.
        kanri.Label3.Text = "　　10分前に予定を通知する"
        kanri.Label10.Text = "　　起動時に期限切れタスクを通知する"
        kanri.CheckBox20.Text = "終了時にメッセージを表示する。"
        kanri.Button4.Text = "アプリケーション起動設定（管理者権限で実行）"
        kanri.Button13.Text = "初期設定へ戻す"
        kanri.Button3.Text = "登録"
        ' Widths are set per language because the texts differ in length. Each control sized here
        ' is also sized in Menu_english. A control sized in only one Sub would keep the other
        ' language's width after a switch.
        kanri.CheckBox0.Width = 172
        kanri.CheckBox9.Width = 138
        kanri.Label3.Width = 142
        kanri.Label10.Width = 193
        kanri.CheckBox20.Width = 174

        kanri.ToolStripStatusLabel5.Text = "メール設定"
        kanri.Label1.Text = "メールアドレス"
        kanri.Label2.Text = "SMTPサーバ"
        kanri.Label6.Text = "　　10分前にメールで予定を通知する"
        kanri.Label8.Text = "　　起動時にメールで期限切れタスクを通知する"
        kanri.Label6.Width = 185
        kanri.Label8.Width = 234

        kanri.ToolStripStatusLabel4.Text = "付箋・3D設定"
        kanri.Label13.Text = "　　10分前に付箋で予定を通知する"
        kanri.Label14.Text = "送信ポート番号"
        kanri.Label15.Text = "ユーザ"
        kanri.Label16.Text = "パスワード"
        kanri.Label11.Text = "　　起動時に付箋で期限切れタスクを通知する"
        kanri.CheckBox17.Text = "メニューボタンを3D化する"
        kanri.CheckBox18.Text = "チェックボックスを3D化する"
        kanri.CheckBox19.Text = "付箋アニメーションを無効にする"
        kanri.Button5.Text = "ユーザ情報リセット"
        ' Label13's width goes from 180 here to 320 in Menu_english, the largest change among
        ' these controls, because the English text is much longer.
        kanri.Label13.Width = 180
        kanri.Label11.Width = 228
        kanri.CheckBox17.Width = 159
        kanri.CheckBox18.Width = 159
        kanri.CheckBox19.Width = 189

        kanri.ToolStripStatusLabel3.Text = "タスクトレイ　ホイールクリック時の処理"
        kanri.CheckBox6.Text = "今日の予定タスクをバルーンヘルプで表示する"
        kanri.Label5.Text = "　　期限切れタスクをバルーンヘルプで表示する"
        kanri.CheckBox2.Text = "期限間近TODOをバルーンヘルプで表示する"
        kanri.CheckBox3.Text = "未処理の日次タスクをバルーンヘルプで表示する"
        kanri.CheckBox4.Text = "未処理の週次タスクをバルーンヘルプで表示する"
        kanri.CheckBox5.Text = "未処理の月次タスクをバルーンヘルプで表示する"
        ' Not every English width is larger. CheckBox6 is 255 here and 250 in English, and
        ' CheckBox0 is 172 here and 140 in English.
        kanri.CheckBox6.Width = 255
        kanri.Label5.Width = 227
        kanri.CheckBox2.Width = 249
        kanri.CheckBox3.Width = 265
        kanri.CheckBox4.Width = 265
        kanri.CheckBox5.Width = 265

        kanri.ToolStripStatusLabel1.Text = "デザイン設定"
        ' TextBox1 and TextBox2 get a fixed sample string per language, so any text in them is
        ' replaced by the sample on every language switch.
        kanri.TextBox1.Text = "あいうえお"
        kanri.Button1.Text = "背景色"
        kanri.Button2.Text = "文字色"
        kanri.TextBox2.Text = "あいうえお"
        kanri.Button9.Text = "タイトル背景"
        kanri.Button10.Text = "タイトル文字"
        kanri.Button11.Text = "期限切れ色"
        kanri.Button12.Text = "期限色"
        kanri.Label17.Text = "文字サイズ"
        kanri.Label18.Text = "表示言語"
        kanri.CheckBox7.Text = "自動判定"

        export.Text = "データ出力"
        export.ToolStripStatusLabel2.Text = "出力対象"
        export.Label1.Text = "データ種別"
        export.Label4.Text = "カテゴリー"
        export.Label7.Text = "出力条件"
        ' These three radio texts change on a switch, but which one is selected does not.
        export.RadioButton1.Text = "全てを出力"
        export.RadioButton2.Text = "未処理のみ出力"
        export.RadioButton3.Text = "記録のみ出力"
        export.ToolStripStatusLabel1.Text = "期間を指定してください。"
        export.Label2.Text = "開始日"
        export.Label3.Text = "終了日"
        export.Button1.Text = "出力"

        ' These four menu texts are the same strings as FMSG5 to FMSG8 below, so change them
        ' together.
        fusen.Cfu_removecheck.Text = "済みにしてはがす"
        fusen.Cfu_check.Text = "済にする(日付が変わり未実施に戻ると再表示)"
        fusen.Cfu_kiroku.Text = "実施記録を編集する"
        fusen.Cfu_remove.Text = "はがす"
        ' Cfu_dvalue has no FMSG twin, unlike the four items above it, so only this line holds its
        ' Japanese text.
        fusen.Cfu_dvalue.Text = "規定値の大きさにする"

        ' From here to LMSG2 the Sub only assigns fields, and only VMSG8 and LMSG1 read other
        ' fields. The ComboBox and NotifyIcon lines at the end read KMSG2 to KMSG9 and SMSG1, so
        ' they must stay below these assignments.
        StartMSG = "すでに起動しています。"
        Info = "お知らせ"
        Yesno = "確認"
        Warning = "警告"
        Newfile = "新規作成"
        Openfile = "開く"
        Savefile = "保存"
        NULLM = "―"
        OKM = "○"
        NGM = "×"
        MSG1 = "ソフトウェアのバージョンが更新されました。設定情報を初期化します。"
        MSG2 = "ファイルの更新ができません。アクセス権を確かめてください。"
        MSG3 = "･期限切れタスクはありません。"
        MSG4 = "対象は既に削除されました。"
        MSG5 = "対象を削除しますか？"
        MSG6 = "「'」は、禁則文字で利用できません。他の文字列に変更してください。"
        MSG7 = "名称は64byteまでです。他の文字列に変更してください。"
        MSG8 = "【マーク】を設定するには、このセルをマウスでドラッグし、左の指定したいマークにドロップして下さい。"
        MSG9 = "区切りは、項目名を変更できません。メモを記載する場合には記録欄に記載してください。"
        ' This must match the initializer of MSG10 exactly, including the vbCrLf, or the text will
        ' change after the first switch back to Japanese.
        MSG10 = "【時間】を設定するには、このセルをマウスでドラッグし、左下カレンダーの指定したい日付（1～24）にドロップして下さい。" & vbCrLf & "時間を設定した後に、【時間】セルをダブルクリックすることにより10分単位で分を指定して下さい。"
        MSG11 = "【期限】を設定するには、このセルをマウスでドラッグし、左下カレンダーの指定したい日付にドロップして下さい。"
        MSG12 = "【期限】を設定するには、このセルをマウスでドラッグし、左下カレンダーの指定したい曜日の日付にドロップして下さい。"
        MSG13 = "適切な値を入力してください。"
        MSG14 = "今までの記録が破棄されます。よろしいですか？"
        MSG15 = "データファイルを作成します。チームでTODOを共有するには、データファイルを作成したフォルダを共有し、それぞれのユーザからデータファイルにログインしてください。"
        MSG16 = "ファイルに共有違反があります。"
        MSG17 = "OS起動時に指定したデータファイルに自動ログインする場合には、現在のファイルをスタートアップに登録する必要があります。自動ログインを設定しますか？"
        MSG18 = "指定したデータファイルをお気に入りに登録しますか？"

        MSG19 = "作業日付を選択し下さい" & vbCrLf & "未実施の「予定」がある日付は太字で表示されます" & vbCrLf & _
            "【期限】を設定するには、【期限】セルを指定したい日付にドラッグ＆ドロップして下さい" & vbCrLf & _
            "「予定」を変更するには、【項目名】セルを変更したい日付にドラッグ＆ドロップして下さい"

        MSG20 = "タスク種別を選択して下さい" & vbCrLf & "定期タスクは日付毎に作業結果を記録できます。期限を設定すると期限になったら付箋で教えてくれます。"
        MSG21 = "作業カテゴリーを選択して下さい" & vbCrLf & "【項目】を移動するには、【項目名】セルを移動したいノードへドラッグ＆ドロップして下さい"
        MSG22 = "指定した場所へは、保存できません。別の場所を指定してください。"
        MSG25 = "リンク先のファイルにアクセスできません。ファイルへのパスを確認してください。"
        MSG26 = "すでにお気に入りに存在します。"
        MSG27 = "保存したファイルを開きますか？"
        MSG28 = "現在、ログイン中のユーザがいます。最適化できませんでした。"
        MSG29 = "データベースを最適化しました。バックアップファイルは、次のフォルダに保存されました。"
        MSG30 = "通常使うプリンタが有効ではありません。"
        MSG31 = "指定されたファイルは、認識できる形式ではありません。ACCESSよりファイルを復元するか、バックアップファイルより復元してください。"
        MSG32 = "環境ファイルを読み込めません。TODOchecker.iniファイルを一度削除してください。"
        MSG33 = "起動できません。【記録】欄に記載されているURL、またはファイルパス、メールアドレス、起動パスを確かめてください。"
        MSG34 = "新しいカテゴリ"
        MSG35 = "今日の予定へ"
        MSG37 = "新しいタスク"
        MSG38 = "日 "
        ' Sunday to Saturday in MSG39 to MSG45. Keep the leading colon and trailing space that the
        ' English set also uses.
        MSG39 = ":日曜日 "
        MSG40 = ":月曜日 "
        MSG41 = ":火曜日 "
        MSG42 = ":水曜日 "
        MSG43 = ":木曜日 "
        MSG44 = ":金曜日 "
        MSG45 = ":土曜日 "
        MSG46 = "■メモ"
        MSG47 = "■TODO"
        MSG48 = "■日次タスク"
        MSG49 = "■週次タスク"
        MSG50 = "■月次タスク"
        MSG51 = "■スケジュール："
        MSG52 = "時間"
        MSG53 = "期限"
        MSG54 = "カテゴリー選択"
        MSG55 = "期限指定"
        MSG56 = "日付選択"
        MSG57 = "時間指定"
        MSG58 = "予定移動"

        MSG59 = "クリップボードにコピーできません。【記録】欄に記載されている文字を確かめてください。"
        MSG60 = "【マーク】を設定するには、【マーク】セルをマウスでドラッグし、指定したいマークにドロップして下さい。"
        MSG63 = "："
        MSG64 = "■スケジュール"
        MSG65 = "予定しているタスクが全て完了しています。お疲れ様でした！"
        MSG66 = "以下のタスクが未実施です。終了してもよろしいですか？"
        MSG67 = "予期せぬエラーが発生しました。" & vbCrLf & "アプリケーションの再起動を試みます。"
        MSG68 = "に以下のタスクを完了しました。"
        MSG69 = "起動時間"
        MSG70 = "終了時間"
        MSG71 = "・"
        MSG72 = "指定したファイルは、データ形式が異なります。出力したファイル形式のファイルを指定してください。"
        MSG73 = "簡単なチュートリアルを実施しますか？" & vbCrLf & "チュートリアルが終わった後は、ファイルメニューから「データファイルを初期化」できます。"
        MSG74 = "01_メールアドレス"
        MSG75 = "02_ブックマーク"
        MSG76 = "03_フォルダパス"
        MSG77 = "04_クリップボード"


        VMSG1 = "ユーザ名を入力してください。"
        VMSG2 = "ライセンスキーを入力してください。"
        VMSG3 = "ライセンスキー登録が完了しました。"
        VMSG4 = "ライセンスキーは認識できませんでした。もう一度入力してください。"
        VMSG5 = "紹介メールを送信しました。ご紹介いただきありがとうございました。"
        VMSG7 = "さんからのソフト紹介"
        ' This reads Title and URL_download, so it must stay after both are reassigned in this
        ' Sub. Moved above them, the text would keep the previous language's title and link.
        VMSG8 = "さんへ" & vbCrLf & vbCrLf & "トータルTODO管理ソフト「" & Title & "」のご紹介です。" & vbCrLf & "以下のリンクより" & Title & _
            "の機能を確認し、興味がありましたらダウンロードして利用してみてください。" & vbCrLf & vbCrLf & " " & URL_download & " " & vbCrLf & vbCrLf
        VMSG9 = "Microsoft Store エラー"
        VMSG10 = "Microsoft Store メッセージ"
        VMSG11 = "すでに購入いただいております。"
        VMSG12 = "ご購入ありがとうございました。"
        VMSG13 = "キャンセルされました。"
        VMSG14 = "ネットワークエラーが発生しました。"
        VMSG15 = "サーバエラーが発生しました。"
        VMSG16 = "不明なエラーが発生しました。"


        ' The Japanese SMSG1 ends with vbNullChar and the English one does not. The null character
        ' counts toward the 63-character NotifyIcon limit.
        SMSG1 = "ホイールクリックするとお知らせを表示します" & vbCrLf & "（回数によりメッセージが変わります）" & vbNullChar
        SMSG2 = "･期限間近のTODOはありません。"
        SMSG3 = "･未処理の日次タスクはありません。"
        SMSG4 = "･未処理の週次タスクはありません。"
        SMSG5 = "･未処理の月次タスクはありません。"
        SMSG6 = "･今日の予定はありません。"
        SMSG7 = "メールを送信できません。オプションメニューよりメール設定が正しいか確認してください。"
        SMSG12 = "あと１０分の予定："

        BMSG1 = "期限切れタスク："
        BMSG2 = "期限間近TODO："
        BMSG3 = "未処理の日次タスク："
        BMSG4 = "未処理の週次タスク："
        BMSG5 = "未処理の月次タスク："
        BMSG6 = "今日の予定："
        BMSG7 = "チェック済予定："
        BMSG8 = "未チェック予定："
        BMSG9 = "チェック済TODO："
        BMSG10 = "未チェックTODO："

        KMSG1 = "データを登録します。"
        KMSG2 = "フレッシュ"
        KMSG3 = "クリアブルー"
        KMSG4 = "ツリーブラウン"
        KMSG5 = "ツープラトン"
        KMSG6 = "ダーク"
        KMSG7 = "ダークオレンジ"
        KMSG8 = "ダークブルー"
        KMSG9 = "ダークブラウン"
        KMSG10 = "ユーザ情報をリセットします。"

        FMSG1 = "該当の項目は、既にチェック済みか削除されました。"
        FMSG5 = "済みにしてはがす"
        FMSG6 = "済にする(日付が変わり未実施に戻ると再表示)"
        FMSG7 = "実施記録を編集する"
        FMSG8 = "はがす"
        FMSG3 = "付箋送信"
        FMSG4 = "へ付箋を送信しました。"
        FMSG9 = "付箋受信"
        FMSG10 = "から付箋を受信しました。"
        FMSG11 = "付箋は届いていません。"

        EMSG1 = "正しい順序で日付を指定してください。"
        EMSG2 = "エクスポートを開始します。よろしいですか？"
        EMSG3 = "データを出力しました。エクセルで復元する際にはシート全体を選択して、「  」（半角空白2個）を「」（改行記号：Ctrl+J）に置換してください。"
        EMSG4 = "未処理のみ出力"
        EMSG5 = "実施結果のみ出力"
        EMSG6 = "カテゴリー"
        EMSG7 = "項目名"
        EMSG8 = "実施"
        EMSG9 = "記録"
        EMSG10 = "期限"
        EMSG11 = "更新日"
        EMSG12 = "日付"
        EMSG13 = "時間"
        EMSG14 = "週"
        EMSG15 = "月"
        EMSG16 = "レポートを出力しました。"
        EMSG17 = "作業記録_"
        EMSG18 = "作業レポート_"
        EMSG19 = "作業レポートはありません。"

        ' This reads Title, which is set at the top of this Sub, so this line must stay after that
        ' assignment.
        LMSG1 = Title & " タスク通知"
        LMSG2 = vbCrLf & "以下のタスクの期限になりました。速やかに実施してください。" & vbCrLf & vbCrLf
        ' Clear first because this Sub can run more than once; without it, every switch would
        ' append another eight themes. Clearing also drops the current selection (SelectedIndex
        ' becomes -1). The themes go in as KMSG2 to KMSG9 in the same order in both languages, so
        ' an index names the same theme in either.
        kanri.ComboBox1.Items.Clear()
        ' Each item is added from a KMSG field that this Sub has just reassigned. These lines must
        ' stay below the KMSG assignments, or the list would show the previous language's theme
        ' names.
        kanri.ComboBox1.Items.Add(KMSG2)
        kanri.ComboBox1.Items.Add(KMSG3)
        kanri.ComboBox1.Items.Add(KMSG4)
        kanri.ComboBox1.Items.Add(KMSG5)
        kanri.ComboBox1.Items.Add(KMSG6)
        kanri.ComboBox1.Items.Add(KMSG7)
        kanri.ComboBox1.Items.Add(KMSG8)
        kanri.ComboBox1.Items.Add(KMSG9)

        ' NotifyIcon.Text is limited to 63 characters on .NET Framework, and a longer value throws
        ' ArgumentException. Keep SMSG1 in both languages within that limit.
        start.NotifyIcon1.Text = SMSG1

    End Sub
    ''' <summary>
    ''' Rewrites the same fields and controls as Menu_japanese, in English. Anything set in only one
    ''' of the two Subs keeps the other language's value after a switch, so the two lists must cover
    ''' the same members.
    ''' </summary>
    Public Sub Menu_english()
        ' Title differs from the Japanese one only in letter case. The window title, LMSG1 and
        ' VMSG8 below all take it from here.
        Title = "TodoChecker4"
        ' The English LSMSG2 carries only the invalid-date sentence, without the Japanese text's
        ' statement that license authentication cannot proceed.
        LSMSG2 = "The date is invalid."
        LSMSG3 = "If you like this software, please download the store application version and donate by obtaining an add-on license. "
        LSMSG4 = "To use on Windows 10, Please download the store application version from the Microsoft Store."
        LSMSG5 = "If you like this software, please donate by obtaining an add-on license. "

        ''Version4.4時点に利用
        URL_donation = "http://www.tasklist-help.example/download_us.html"
        URL_help = "http://www.tasklist-help.example/index.html"
        URL_download = "http://www.tasklist-help.example/download_us.html"

        todomain.Text = Title
        ' The English menus keep the same access-key letters as the Japanese ones, so keyboard
        ' shortcuts stay the same after a switch.
        todomain.file.Text = "File(&F)"
        todomain.f_new.Text = "New"
        todomain.f_open.Text = "Open"
        todomain.f_save.Text = "Save as"
        todomain.f_start.Text = "Initialize"
        todomain.f_fefreshcopy.Text = "Backup"
        todomain.f_close.Text = "Close"
        start.C_close.Text = todomain.f_close.Text
        todomain.task_select.Text = "Select task(&T)"
        todomain.t_before.Text = "Previous"
        todomain.t_next.Text = "Next"
        todomain.tree_menu.Text = "Edit category(&C)"
        todomain.t_add.Text = "Add node"
        todomain.t_nam.Text = "Change name"
        todomain.t_dell.Text = "Delete node"
        todomain.t_csv.Text = "Export"
        todomain.list_menu.Text = "Edit item(&I)"
        todomain.l_add.Text = "Add item"
        todomain.l_nam.Text = "Change name"
        todomain.l_clear.Text = "Clear name"
        todomain.l_dell.Text = "Delete item"
        todomain.l_up.Text = "Move up"
        todomain.l_down.Text = "Move down"
        todomain.l_line.Text = "Add separator"
        todomain.l_copy.Text = "Copy item"
        todomain.l_fusen.Text = "Create Sticky-notes"
        todomain.day_select.Text = "Select date(&D)"
        todomain.d_before.Text = "Previous"
        todomain.d_today.Text = "Today"
        todomain.d_next.Text = "Next"
        todomain.bookmark.Text = "Bookmark(&B)"
        todomain.b_add.Text = "Add bookmark"
        todomain.b_dell.Text = "Delete bookmark"
        todomain.b_select.Text = "Select bookmark"
        todomain.option_help.Text = "Option(&O)"
        todomain.edit.Text = "Environment"
        todomain.S_help.Text = "Introductory video/versionUP"
        start.C_help.Text = todomain.S_help.Text
        todomain.ver.Text = "Version info/Donation request"
        start.C_ver.Text = todomain.ver.Text

        todomain.ToolStripStatusLabel1.Text = "Select task"
        todomain.Tb_sch.Text = "Plan"
        start.Cfu_sch.Text = todomain.Tb_sch.Text
        todomain.Tb_todo.Text = "Todo"
        start.Cfu_todo.Text = todomain.Tb_todo.Text
        todomain.Tb_memo.Text = "Memo"
        start.Cfu_memo.Text = todomain.Tb_memo.Text
        todomain.Tb_day.Text = "Daily"
        start.Cfu_day.Text = todomain.Tb_day.Text
        todomain.Tb_week.Text = "Weekly"
        start.Cfu_week.Text = todomain.Tb_week.Text
        todomain.Tb_month.Text = "Month"
        start.Cfu_month.Text = todomain.Tb_month.Text
        start.Cfu_Create_fusen.Text = "New Sticky-notes"
        todomain.ToolStripStatusLabel5.Text = "Sticky-notes config/Receive Update/Report"
        todomain.Tbl_fusen.Text = "Show"
        start.C_fusen.Text = todomain.Tbl_fusen.Text
        todomain.Tbl_fusenT.Text = "Front"
        start.C_fusenT.Text = todomain.Tbl_fusenT.Text
        todomain.ToolStripStatusLabel6.Text = "Sending target"
        ' ORG stands beside the four corner buttons, which are abbreviated by vertical and
        ' horizontal position. For example, U R is upper right, matching 右上 in Menu_japanese.
        todomain.Tbl_fusenORG.Text = "ORG"
        todomain.Tbl_fusenRU.Text = "U R"
        todomain.Tbl_fusenRD.Text = "D R"
        todomain.Tbl_fusenLU.Text = "U L"
        todomain.Tbl_fusenLD.Text = "D L"
        todomain.Tbl_fusenSP.Text = "Receive"
        todomain.Tf_refresh.Text = "Refresh"
        todomain.Tf_report.Text = "Report"
        todomain.Tf_Lastreport.Text = "Compare with last year"
        todomain.ToolStripStatusLabel2.Text = "Select category"
        todomain.Tt_add.Text = "Add"
        todomain.Ct_add.Text = todomain.Tt_add.Text
        ' Nam and Del are three-letter English texts for the Japanese 変更 and 削除, and the matching
        ' Ct_ and Cl_ items copy them.
        todomain.Tt_nam.Text = "Nam"
        todomain.Ct_nam.Text = todomain.Tt_nam.Text
        todomain.Tt_dell.Text = "Del"
        todomain.Ct_dell.Text = todomain.Tt_dell.Text
        todomain.Tt_csv.Text = "Exp"
        todomain.Ct_csv.Text = todomain.Tt_csv.Text
        todomain.Tt_input_csv.Text = "Imp"
        todomain.ToolStripStatusLabel3.Text = "Edit item(new line by [Shift+Enter])"
        todomain.Tl_add.Text = "Add"
        todomain.Cl_add.Text = todomain.Tl_add.Text
        todomain.Tl_nam.Text = "Nam"
        todomain.Cl_nam.Text = todomain.Tl_nam.Text
        todomain.Tl_clear.Text = "Clear"
        todomain.Cl_clear.Text = todomain.Tl_clear.Text
        todomain.Tl_dell.Text = "Del"
        todomain.Cl_dell.Text = todomain.Tl_dell.Text
        todomain.Tl_up.Text = "Up"
        todomain.Cl_up.Text = todomain.Tl_up.Text
        todomain.Tl_down.Text = "Down"
        todomain.Cl_down.Text = todomain.Tl_down.Text
        todomain.Tl_line.Text = "Line"
        todomain.Cl_line.Text = todomain.Tl_line.Text
        todomain.Tl_copy.Text = "Copy"
        todomain.Cl_copy.Text = todomain.Tl_copy.Text
        todomain.Tl_cflg.Text = "Done"
        todomain.Tl_sort.Text = "Sort"
        todomain.Tl_fusen.Text = "Stick"
        todomain.Cl_fusen.Text = todomain.Tl_fusen.Text
        todomain.Tl_print.Text = "Print"
        todomain.Tl_start.Text = "Start"
        todomain.Tl_clip.Text = "Clip"
        todomain.Tl_todaywork.Text = "To today's plan"
        todomain.Tl_alltodaywork.Text = "Move all to today"
        todomain.Tl_gotodo.Text = "To todo"
        todomain.Tb_oneday.Text = "One day"
        todomain.Tb_weekday.Text = "One week"
        todomain.Tb_monthday.Text = "One month"
        todomain.Tb_limit.Text = "Expired task"
        start.C_limit.Text = todomain.Tb_limit.Text
        todomain.Tb_Stask.Text = "Today's schedule"
        start.C_Stask.Text = todomain.Tb_Stask.Text
        todomain.Tb_soonlimit.Text = "Soon Due-date todo"
        start.C_soonlimit.Text = todomain.Tb_soonlimit.Text
        todomain.Tb_Dtask.Text = "Unfinished dayly"
        start.C_Dtask.Text = todomain.Tb_Dtask.Text
        todomain.Tb_Wtask.Text = "Unfinished weekly"
        start.C_Wtask.Text = todomain.Tb_Wtask.Text
        todomain.Tb_Mtask.Text = "Unfinished monthly"
        start.C_Mtask.Text = todomain.Tb_Mtask.Text
        todomain.Tl_checkS.Text = "Finished schedule"
        todomain.Tl_mcheckS.Text = "Unfinished schedule"
        todomain.Tl_checkT.Text = "Finished todo"
        todomain.Tl_mcheckT.Text = "Unfinished todo"
        ' The column headers C1 to C7 are replaced by text only. Column order, widths and data
        ' stay as they were.
        todomain.C1.HeaderText = "Mark"
        todomain.C2.HeaderText = "Check"
        todomain.C3.HeaderText = "Item name"
        todomain.C4.HeaderText = "Due-date"
        todomain.C5.HeaderText = "Record"
        todomain.C6.HeaderText = "Date"
        todomain.C7.HeaderText = "Sort"
        todomain.ToolStripStatusLabel4.Text = "Date/Due-date"
        todomain.Tb_before.Text = "Pre"
        todomain.Tb_now.Text = "Today"
        todomain.Tb_next.Text = "Nex"

        var.Text = "Version info/Donation request"
        var.ToolStripStatusLabel2.Text = "Version info"
        ' This English label has a second sentence, about the store version not showing the
        ' donation prompt, that the Japanese Label1 does not have.
        var.Label1.Text = "If you like this software, please download the store application version and donate by get a license. In the store app version, the message prompting you to donate will not be displayed."
        var.ColumnHeader1.Text = "Item"
        var.ColumnHeader2.Text = "Content"
        var.ToolStripStatusLabel3.Text = "Tell a friend"
        var.Label6.Text = "If you are setting e-mail address, please introduce to your friend."
        var.Label7.Text = "Friend's name"
        var.Label8.Text = "Mail adress"
        var.Button4.Text = "Send mail"
        var.ToolStripStatusLabel1.Text = "Donation request"
        var.RadioButton1.Text = "Charged"
        var.RadioButton2.Text = "Free(Message display)"
        var.Label2.Text = "User name"
        var.Label3.Text = "License No"
        var.Button3.Text = "Download"
        var.button1.Text = "Register"
        var.button2.Text = "Delete"

        kanri.Text = "Master setting"
        kanri.TabPage2.Text = "Basic"
        kanri.TabPage4.Text = "Mail"
        kanri.TabPage5.Text = "Sticky-notes/3D"
        kanri.TabPage3.Text = "Wheel"
        kanri.TabPage1.Text = "Design"
        kanri.ToolStripStatusLabel2.Text = "Basic setting"
        kanri.CheckBox0.Text = "Show pop-up help"
        kanri.CheckBox9.Text = "Minimize on startup"
        ' These English labels have no leading full-width padding, so their widths below are set
        ' for the unpadded texts.
        kanri.Label3.Text = "Notify the 10 minutes before the schedule"
        kanri.Label10.Text = "Notify the expired tasks at startup"
        kanri.CheckBox20.Text = "Displays a message at the end"
        kanri.Button4.Text = "Start Settings(Run as administrator)"
        kanri.Button13.Text = "Default"
        kanri.Button3.Text = "Register"
        ' These controls are the same ones Menu_japanese sizes. Add or remove a width in both Subs
        ' together.
        kanri.CheckBox0.Width = 140
        kanri.CheckBox9.Width = 150
        kanri.Label3.Width = 240
        kanri.Label10.Width = 200
        kanri.CheckBox20.Width = 200

        kanri.ToolStripStatusLabel5.Text = "Mail setting"
        kanri.Label1.Text = "Mail adress"
        kanri.Label2.Text = "SMTP server"
        kanri.Label6.Text = "Notify the 10 minutes before the schedule by mail"
        kanri.Label8.Text = "Notify the expired tasks at startup by mail"
        kanri.Label6.Width = 280
        kanri.Label8.Width = 240

        kanri.ToolStripStatusLabel4.Text = "Sticky-notes/3D setting"
        kanri.Label13.Text = "Notify the 10 minutes before the schedule by Sticky-notes"
        kanri.Label14.Text = "Port number"
        kanri.Label15.Text = "User"
        kanri.Label16.Text = "Password"
        kanri.Label11.Text = "Notify the expired tasks at startup by Sticky-notes"
        kanri.CheckBox17.Text = "3D menu button"
        kanri.CheckBox18.Text = "3D checkbox"
        kanri.CheckBox19.Text = "No animation"
        kanri.Button5.Text = "User reset"
        ' Label13 at 320 is the widest control on kanri in either language. The longest English
        ' option text is placed here.
        kanri.Label13.Width = 320
        kanri.Label11.Width = 280
        kanri.CheckBox17.Width = 130
        kanri.CheckBox18.Width = 110
        kanri.CheckBox19.Width = 110

        kanri.ToolStripStatusLabel3.Text = "Wheel-click tasktray setting"
        kanri.CheckBox6.Text = "Show today's schedule by Balloon help"
        kanri.Label5.Text = "Show expired task by Balloon help"
        kanri.CheckBox2.Text = "Show Soon Due-date todo by Balloon help"
        kanri.CheckBox3.Text = "Show Unfinished dayly-task by Balloon help"
        kanri.CheckBox4.Text = "Show Unfinished weekly-task by Balloon help"
        kanri.CheckBox5.Text = "Show Unfinished monthly-task by Balloon help"
        kanri.CheckBox6.Width = 250
        kanri.Label5.Width = 210
        kanri.CheckBox2.Width = 270
        kanri.CheckBox3.Width = 270
        kanri.CheckBox4.Width = 280
        kanri.CheckBox5.Width = 280

        kanri.ToolStripStatusLabel1.Text = "Design setting"
        ' The English sample string replaces the Japanese one in both preview boxes.
        kanri.TextBox1.Text = "abcdefg"
        kanri.Button1.Text = "Back color"
        kanri.Button2.Text = "Fore color"
        kanri.TextBox2.Text = "abcdefg"
        kanri.Button9.Text = "Title back"
        kanri.Button10.Text = "Title fore"
        kanri.Button11.Text = "Expired color"
        kanri.Button12.Text = "Now Due-date"
        kanri.Label17.Text = "Font Size"
        kanri.Label18.Text = "Language"
        kanri.CheckBox7.Text = "Automatic"

        export.Text = "Export data"
        export.ToolStripStatusLabel2.Text = "Target"
        export.Label1.Text = "Task"
        export.Label4.Text = "Category"
        export.Label7.Text = "Conditions"
        export.RadioButton1.Text = "All"
        export.RadioButton2.Text = "Only Unfinished"
        export.RadioButton3.Text = "Only Record"
        export.ToolStripStatusLabel1.Text = "Period"
        export.Label2.Text = "Start day"
        export.Label3.Text = "Finish day"
        export.Button1.Text = "Export"

        ' These four match FMSG5 to FMSG8 in this Sub, so change them together.
        fusen.Cfu_removecheck.Text = "Remove after checked"
        fusen.Cfu_check.Text = "Checked"
        fusen.Cfu_kiroku.Text = "Edit record"
        fusen.Cfu_remove.Text = "Remove"
        fusen.Cfu_dvalue.Text = "Set to default"

        ' Each field below overwrites its Japanese value. A field missed here would keep Japanese
        ' text after a switch to English.
        StartMSG = "The program has already been started."
        Info = "Information"
        Yesno = "Confirmation"
        Warning = "Warning"
        Newfile = "New"
        Openfile = "Open"
        Savefile = "Save"
        ' Switching to English turns the one-character symbols into ASCII texts of one or two
        ' characters. Each language Sub sets all three of them.
        NULLM = "-"
        OKM = "OK"
        NGM = "NG"
        MSG1 = "Version of the software has been updated. The program initialize the settings."
        MSG2 = "The program can not update the file. Please make sure the permissions."
        MSG3 = "-There is no expired tasks."
        MSG4 = "The target has already been deleted."
        MSG5 = "You want to delete the target?"
        ' As in Japanese, the apostrophe inside this literal is text, not the start of a comment.
        MSG6 = "The program does not allow you to use the illegal character[']. Please change to another string."
        MSG7 = "The length of the name is up to 64byte. Please change to another string."
        MSG8 = "To set the [mark], please drag this cell and drop to the left mark."
        MSG9 = "You can not change the item name. Please enter in the record field."
        MSG10 = "To set the [Time], please drag this cell and drop to calendar(1-24)." & vbCrLf & "After setting the time, Please specify the minute by double-clicking."
        MSG11 = "To set the [Due-date], please drag this cell and drop it into the calendar."
        MSG12 = "To set the [Due-date], please drag this cell and drop it into the calendar."
        MSG13 = "Please enter the correct value."
        MSG14 = "Your records will be discarded. Are you sure?"
        MSG15 = "The program creates a file."
        MSG16 = "There is a file sharing violation."
        MSG17 = "Do you want to set the auto-login?"
        MSG18 = "Do you want to register in the bookmarks?"

        MSG19 = "Please select a date." & vbCrLf & "Bold is the date on which there is unfinished task." & vbCrLf & _
            "To set the [Due-date], please drag [Due-date] cell and drop it into the calendar."

        MSG20 = "Please select the type of task."
        MSG21 = "Please select a category."
        MSG22 = "Can not save, Please specify a different path."
        MSG25 = "The program will not be able to access the file. Please check the path to the file."
        MSG26 = "The file already exists in the bookmark."
        MSG27 = "Do you open the file you saved?"
        MSG28 = "Because other user is logged in now. The program was not able to optimize the data."
        MSG29 = "The data has been optimized. The backup file was stored in the next folder."
        MSG30 = "Default printer is not valid."
        MSG31 = "The file is not in a recognizable format. Please restore the file from ACCESS or Please restore from the backup file."
        MSG32 = "The program does not load the environment file. Please delete the file [TODOchecker.ini]."
        MSG33 = "The program can not be started. Please make sure the file path, email address, or boot path, URL, are listed in the [record]."
        MSG34 = "New category"
        MSG35 = "Today plan"
        MSG37 = "New task"
        ' The English MSG38 keeps the trailing space of the Japanese 日 form.
        MSG38 = "th day "
        ' The days are three-letter abbreviations with the same colon before them and space after
        ' them as the Japanese forms, so they can take the same place in text.
        MSG39 = ":Sun "
        MSG40 = ":Mon "
        MSG41 = ":Tue "
        MSG42 = ":Wed "
        MSG43 = ":Thu "
        MSG44 = ":Fri "
        MSG45 = ":Sat "
        ' The English section markers use an asterisk in place of the filled square.
        MSG46 = "*Memo"
        MSG47 = "*Todo"
        MSG48 = "*Daily"
        MSG49 = "*Weekly"
        MSG50 = "*Monthly"
        MSG51 = "*Schedule:"
        MSG52 = "Time"
        MSG53 = "Due-date"
        MSG54 = "Select category"
        MSG55 = "Due-date"
        MSG56 = "SelectDay"
        MSG57 = "Time"
        MSG58 = "Move"

        MSG59 = "The program can not copy."
        MSG60 = "To set the [mark], please drag [mark] cell and drop to the mark."
        ' The English MSG63 is an ASCII colon, one byte, while the Japanese form is full-width.
        MSG63 = ":"
        MSG64 = "*Schedule"
        MSG65 = "All scheduled tasks have been completed. Thank you for your hard work!"
        MSG66 = "The following tasks are not finished. Are you sure you want to exit?"
        MSG67 = "An unexpected error occurred." & vbCrLf & "Restart the application."
        ' The leading space stands in for the Japanese particle, so this text joins the text in
        ' front of it with a gap.
        MSG68 = " Finished tasks."
        MSG69 = "Start_Time"
        MSG70 = "Finish_Time"
        MSG71 = "-"
        MSG72 = "The file Is Not In a recognizable format."
        MSG73 = "Do you perform a simple tutorial?" & vbCrLf & "After completing the tutorial, you can initialize the data file from the File menu."
        MSG74 = "01_mail adress"
        MSG75 = "02_bookmark"
        MSG76 = "03_folder path"
        MSG77 = "04_clipboard"


        VMSG1 = "Please enter a user name."
        VMSG2 = "Please enter your license key."
        VMSG3 = "License key registration was complete."
        VMSG4 = "The program was not able to recognize the license key. Please enter it again."
        VMSG5 = "The program has sent the invitation. Thank you for your introduction."
        ' The leading space separates this text from the text in front of it.
        VMSG7 = " will introduce you to the software."
        ' Same ordering rule as in Menu_japanese: Title and URL_download are set above and must
        ' stay above this line.
        VMSG8 = vbCrLf & vbCrLf & "It is an introduction of the soft [" & Title & "] total management TODO." & vbCrLf & _
            "Please try to download and use from the link." & vbCrLf & vbCrLf & URL_download & vbCrLf & vbCrLf
        VMSG9 = "Error on Store"
        VMSG10 = "Message on Store"
        VMSG11 = "You already bought this AddOn."
        VMSG12 = "Thank You. You bought the FullVersion."
        VMSG13 = "It may have been canceled."
        VMSG14 = "Network error."
        VMSG15 = "Server error."
        VMSG16 = "Unknown error."


        ' The tray icon shows this too, so the same 63-character limit applies. This text is 52
        ' characters.
        SMSG1 = "The program displays the information by wheel click."
        ' SMSG2 to SMSG5 and MSG3 start with a hyphen in English where the Japanese forms use the
        ' half-width dot.
        SMSG2 = "-There is no upcoming Due-date TODO."
        SMSG3 = "-There is no unfinished daily-task."
        SMSG4 = "-There is no unfinished weekly-task."
        SMSG5 = "-There is no unfinished monthly-task."
        SMSG6 = "-There is no Today's schedule."
        SMSG7 = "The program will not be able to send mail. Please check e-mail settings are correct from the options menu."
        SMSG12 = "Sscheduled task in 10 minutes:"

        ' The English BMSG texts end with an ASCII colon and no space. They match the English Tb_
        ' and Tl_ button texts above plus that colon.
        BMSG1 = "Expired task:"
        BMSG2 = "Soon Due-date todo:"
        BMSG3 = "Unfinished dayly:"
        BMSG4 = "Unfinished weekly:"
        BMSG5 = "Unfinished monthly:"
        BMSG6 = "Today's schedule:"
        BMSG7 = "Finished schedule:"
        BMSG8 = "Unfinished schedule:"
        BMSG9 = "Finished todo:"
        BMSG10 = "Unfinished todo:"

        KMSG1 = "Program registers the data."
        ' The English theme names stay in the same KMSG2 to KMSG9 slots as the Japanese ones.
        KMSG2 = "Fresh"
        KMSG3 = "Clear Blue"
        KMSG4 = "Tree Brown"
        KMSG5 = "Two tone"
        KMSG6 = "Dark"
        KMSG7 = "Dark orange"
        KMSG8 = "Dark Blue"
        KMSG9 = "Dark brown"
        KMSG10 = "Reset user information"

        FMSG1 = "The item has been deleted or is already checked."
        FMSG5 = "Remove after checked"
        FMSG6 = "Checked"
        FMSG7 = "Edit record"
        FMSG8 = "Remove"
        FMSG3 = "Send"
        ' FMSG4 and FMSG10 start with ": " in English, in place of the Japanese particles へ and
        ' から.
        FMSG4 = ": A sticky note has been sent."
        FMSG9 = "Receive"
        FMSG10 = ": Receive a sticky note."
        FMSG11 = "The sticky notes have not arrived."

        EMSG1 = "Please select date in the correct order."
        EMSG2 = "Start exporting. Are you sure?"
        ' The two blank characters in the brackets must stay exactly two, as in the Japanese
        ' EMSG3.
        EMSG3 = "The program exports the data. When you restore Exel, please replace the [  ](2 Blank characters) to [](Ctrl+J)."
        EMSG4 = "Only Unfinished"
        EMSG5 = "Only Result"
        EMSG6 = "Category"
        EMSG7 = "Item name"
        EMSG8 = "Finished"
        EMSG9 = "Record"
        EMSG10 = "Due-date"
        EMSG11 = "Updated date"
        EMSG12 = "Date"
        EMSG13 = "Time"
        EMSG14 = "Week"
        EMSG15 = "Month"
        EMSG16 = "The program output a report."
        ' The English prefixes keep the trailing underscore of the Japanese ones.
        EMSG17 = "TaskRecord_"
        EMSG18 = "TaskReport_"
        EMSG19 = "No TaskReport"

        ' Same rule: this reads Title, so it must follow the Title assignment at the top of this
        ' Sub.
        LMSG1 = Title & " Task Notifications"
        ' The English LMSG2 keeps the same vbCrLf framing as the Japanese form: one line break
        ' before the sentence and two after it.
        LMSG2 = vbCrLf & "The following tasks have become Due-date. Please be performed as soon as possible." & vbCrLf & vbCrLf


        ' Keep the same KMSG2 to KMSG9 order as Menu_japanese, so an index still names the same
        ' theme after a switch.
        kanri.ComboBox1.Items.Clear()
        ' As in Menu_japanese, the items come from the KMSG fields reassigned just above, so these
        ' lines must stay below them.
        kanri.ComboBox1.Items.Add(KMSG2)
        kanri.ComboBox1.Items.Add(KMSG3)
        kanri.ComboBox1.Items.Add(KMSG4)
        kanri.ComboBox1.Items.Add(KMSG5)
        kanri.ComboBox1.Items.Add(KMSG6)
        kanri.ComboBox1.Items.Add(KMSG7)
        kanri.ComboBox1.Items.Add(KMSG8)
        kanri.ComboBox1.Items.Add(KMSG9)

        ' SMSG1 was set to 52 characters above, within the NotifyIcon limit. This assignment has
        ' to stay below that line.
        start.NotifyIcon1.Text = SMSG1

    End Sub
End Module
