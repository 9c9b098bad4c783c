Namespace My.Resources
    
    '''<summary>
    '''指定されたカルチャのローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラス。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ElveRix.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''既定の CurrentUICulture プロパティをオーバーライドします現在のスレッドに関して、ルックアップ リソースの
        '''厳密に型指定されたすべてのリソース クラスに対して ResourceManager を使用す [残りの文字列を省略しました]
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''Acceleration Pump １速  に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpump_graph1() As String
            Get
                Return ResourceManager.GetString("accelpump_graph1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''ｴﾝｼﾞﾝ回転数 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpump_graph1_x() As String
            Get
                Return ResourceManager.GetString("accelpump_graph1_x", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''開度 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpump_graph1_y() As String
            Get
                Return ResourceManager.GetString("accelpump_graph1_y", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''Acceleration Pump ２速  に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpump_graph2() As String
            Get
                Return ResourceManager.GetString("accelpump_graph2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''ｴﾝｼﾞﾝ回転数 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpump_graph2_x() As String
            Get
                Return ResourceManager.GetString("accelpump_graph2_x", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''開度 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpump_graph2_y() As String
            Get
                Return ResourceManager.GetString("accelpump_graph2_y", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''アクセルポンプ に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpumpform_title() As String
            Get
                Return ResourceManager.GetString("accelpumpform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''エラーが発生したため 、ファイル は正常に保存されませんでした。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property accelpumpsavefile_Complete() As String
            Get
                Return ResourceManager.GetString("accelpumpsavefile_Complete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''調整マップ に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property adjgraphform_title() As String
            Get
                Return ResourceManager.GetString("adjgraphform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''調整マップ1 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property adjmap1form_title() As String
            Get
                Return ResourceManager.GetString("adjmap1form_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''調整マップ2 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property adjmap2form_title() As String
            Get
                Return ResourceManager.GetString("adjmap2form_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''調整マップ3 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property adjmap3form_title() As String
            Get
                Return ResourceManager.GetString("adjmap3form_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''調整マップ に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property adjmapform_title() As String
            Get
                Return ResourceManager.GetString("adjmapform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信エラーが発生したため中断しました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_err() As String
            Get
                Return ResourceManager.GetString("comm_err", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信がタイムアウトエラーになりました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_err_timeout() As String
            Get
                Return ResourceManager.GetString("comm_err_timeout", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信エラー 不正な文字列がありました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_failure_char() As String
            Get
                Return ResourceManager.GetString("comm_failure_char", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信エラー チェックサムエラーです。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_failure_check() As String
            Get
                Return ResourceManager.GetString("comm_failure_check", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信エラー 受信データのフォーマットが異常でした。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_failure_format() As String
            Get
                Return ResourceManager.GetString("comm_failure_format", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信エラー 受信データ長が異常でした。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_failure_length() As String
            Get
                Return ResourceManager.GetString("comm_failure_length", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信エラー 受信データ数が異常でした。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_failure_num() As String
            Get
                Return ResourceManager.GetString("comm_failure_num", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信応答がありませんでした。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_ignore_answer() As String
            Get
                Return ResourceManager.GetString("comm_ignore_answer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信対象の機器がありません。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_ignore_device() As String
            Get
                Return ResourceManager.GetString("comm_ignore_device", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信方式が選択されていません。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_ignore_method() As String
            Get
                Return ResourceManager.GetString("comm_ignore_method", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''対象機器と通信機種が異なります。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_ignore_model() As String
            Get
                Return ResourceManager.GetString("comm_ignore_model", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信方式を選択してください。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_ignore_select() As String
            Get
                Return ResourceManager.GetString("comm_ignore_select", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信ソフトウェアバージョンと機器のソフトウェアバージョンが異なります。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_ignore_version() As String
            Get
                Return ResourceManager.GetString("comm_ignore_version", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信端子を作成できませんでした。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_not_create() As String
            Get
                Return ResourceManager.GetString("comm_not_create", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信端子を指定してください。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_not_port() As String
            Get
                Return ResourceManager.GetString("comm_not_port", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''パスワードエラーが発生しました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_password_error() As String
            Get
                Return ResourceManager.GetString("comm_password_error", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''指定した通信端子は使用中です。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property comm_socket_used() As String
            Get
                Return ResourceManager.GetString("comm_socket_used", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''読み出し完了しました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property data_read_complete() As String
            Get
                Return ResourceManager.GetString("data_read_complete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''全てのデータは正常でした。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property data_verify_complete() As String
            Get
                Return ResourceManager.GetString("data_verify_complete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''不一致のデータがありました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property data_verify_error() As String
            Get
                Return ResourceManager.GetString("data_verify_error", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''書き込み完了しました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property data_write_complete() As String
            Get
                Return ResourceManager.GetString("data_write_complete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''機器と通信するためのパスワードを入力します。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property form_password_text() As String
            Get
                Return ResourceManager.GetString("form_password_text", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''認証してください に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property form_password_title() As String
            Get
                Return ResourceManager.GetString("form_password_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''フルマップ表示 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property fullgraphform_title() As String
            Get
                Return ResourceManager.GetString("fullgraphform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''フルマップ に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property fullmapform_title() As String
            Get
                Return ResourceManager.GetString("fullmapform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''【アクセルワークス】 アクセルポンプ の検索に一致する型のローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property graph_adjust_title() As String
            Get
                Return ResourceManager.GetString("graph_adjust_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''【アクセルワークス】 フルマップ の検索に一致する型のローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property graph_full_title() As String
            Get
                Return ResourceManager.GetString("graph_full_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''【アクセルワークス】 調整マップ の検索に一致する型のローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property graph_ignition_title() As String
            Get
                Return ResourceManager.GetString("graph_ignition_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''【アクセルワークス】 ＲＰＭテーブル の検索に一致する型のローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property graph_rpm_title() As String
            Get
                Return ResourceManager.GetString("graph_rpm_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''Meiryo UI に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property graph_title_fonttype() As String
            Get
                Return ResourceManager.GetString("graph_title_fonttype", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''【アクセルワークス】 スロットルテーブル の検索に一致する型のローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property graph_tps_title() As String
            Get
                Return ResourceManager.GetString("graph_tps_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''点火マップ に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property ignitiongraphform_title() As String
            Get
                Return ResourceManager.GetString("ignitiongraphform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''点火マップ に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property ignitionmapform_title() As String
            Get
                Return ResourceManager.GetString("ignitionmapform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''サーキットアダプター に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property map_circuit() As String
            Get
                Return ResourceManager.GetString("map_circuit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''フルマップ再調整値 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property map_full_ex_air() As String
            Get
                Return ResourceManager.GetString("map_full_ex_air", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''フルマップ再調整後 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property map_full_exhaust() As String
            Get
                Return ResourceManager.GetString("map_full_exhaust", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''スリップオンマフラー エアーフロー有り に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property map_muffler() As String
            Get
                Return ResourceManager.GetString("map_muffler", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''スリップオンマフラー エアーフロー無し に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property map_muffler_air() As String
            Get
                Return ResourceManager.GetString("map_muffler_air", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''スリップオンマフラー に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property map_slip_on() As String
            Get
                Return ResourceManager.GetString("map_slip_on", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''確認 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property messagebox_confirm() As String
            Get
                Return ResourceManager.GetString("messagebox_confirm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''エラー に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property messagebox_error() As String
            Get
                Return ResourceManager.GetString("messagebox_error", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''情報 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property messagebox_infomation() As String
            Get
                Return ResourceManager.GetString("messagebox_infomation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''警告 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property messagebox_warning() As String
            Get
                Return ResourceManager.GetString("messagebox_warning", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''機種が選択されていません。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property model_not_select() As String
            Get
                Return ResourceManager.GetString("model_not_select", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''新しいアクセルポンプ名 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property newaccelpumpname() As String
            Get
                Return ResourceManager.GetString("newaccelpumpname", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''新しいマップ名 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property newmapname() As String
            Get
                Return ResourceManager.GetString("newmapname", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''アクセルポンプの設定が出来ません。まずファイルで作成 にまたはファイルで開いてください。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property noaccelpumpsaveopen_message() As String
            Get
                Return ResourceManager.GetString("noaccelpumpsaveopen_message", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信の設定から機器と通信して下さい。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property noConnect_message() As String
            Get
                Return ResourceManager.GetString("noConnect_message", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''マップの設定が出来ません。まずファイルで作成にまたはファイルで開いてください。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property nosaveopen_message() As String
            Get
                Return ResourceManager.GetString("nosaveopen_message", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''読み込むマップファイルを選択してください。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property openfileform_title() As String
            Get
                Return ResourceManager.GetString("openfileform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''列が超過しています。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_columnover() As String
            Get
                Return ResourceManager.GetString("paste_columnover", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''クリップボードのデータが正常ではありません。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_invaliddata() As String
            Get
                Return ResourceManager.GetString("paste_invaliddata", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''行が超過しています。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_lineover() As String
            Get
                Return ResourceManager.GetString("paste_lineover", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''列が見つかりません。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_notcolum() As String
            Get
                Return ResourceManager.GetString("paste_notcolum", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''列数がことなります。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_notcount() As String
            Get
                Return ResourceManager.GetString("paste_notcount", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''行が見つかりません。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_notline() As String
            Get
                Return ResourceManager.GetString("paste_notline", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''範囲が超過しています。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_notrange() As String
            Get
                Return ResourceManager.GetString("paste_notrange", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''セルを選択してください。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property paste_notselect() As String
            Get
                Return ResourceManager.GetString("paste_notselect", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''マップの読み出しを開始します。続行しますか? に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property readaccelpumpname() As String
            Get
                Return ResourceManager.GetString("readaccelpumpname", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''マップの読み出しを開始します。続行しますか? に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property readmapname() As String
            Get
                Return ResourceManager.GetString("readmapname", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''ファイルの保存が完了しました。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property savefile_Complete() As String
            Get
                Return ResourceManager.GetString("savefile_Complete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''名前を付けてファイルを保存してください。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property savefileform_title() As String
            Get
                Return ResourceManager.GetString("savefileform_title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''設定値が上限を超えています。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property setting_value_over() As String
            Get
                Return ResourceManager.GetString("setting_value_over", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''設定値が下限に達しています。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property setting_value_under() As String
            Get
                Return ResourceManager.GetString("setting_value_under", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''機器と通信する準備ができました。続行しますか? に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property status_connect_connect() As String
            Get
                Return ResourceManager.GetString("status_connect_connect", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''通信が切断されて準備がされていません。通信の設定から機器と通信して下さい。 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property status_connect_Disconnect() As String
            Get
                Return ResourceManager.GetString("status_connect_Disconnect", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''中断する に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property title_data_abort() As String
            Get
                Return ResourceManager.GetString("title_data_abort", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''{0}中{1}... に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property title_data_ing() As String
            Get
                Return ResourceManager.GetString("title_data_ing", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''読み込み に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property title_data_read() As String
            Get
                Return ResourceManager.GetString("title_data_read", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''検証 に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property title_data_verify() As String
            Get
                Return ResourceManager.GetString("title_data_verify", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''書き込み に類似しているローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property title_data_write() As String
            Get
                Return ResourceManager.GetString("title_data_write", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
