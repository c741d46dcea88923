using System.Drawing;

namespace POSStandard
{
	/// <summary>
	/// メニューボタンインタフェースインターフェイス
	/// </summary>
	public interface IMenuBtn
	{
		/// <summary>
		/// ボタンのタイトル
		/// </summary>
		string Title
		{
			get;set;
		}
		
		/// <summary>
		/// 有効・無効状態
		/// </summary>
		bool IsEnable
		{
			get;set;
		}
		
		/// <summary>
		/// ボタンイメージ画像
		/// </summary>
		Image MenuImage
		{
			get;set;
		}

		/// <summary>
		/// 実行処理
		/// </summary>
		void doExecute();
	}
}
