/*
 * Small static helpers: one shades a ListView's rows in two alternating colors by row index, and
 * the others compare, copy and fill byte ranges by explicit offsets. The class also holds shared
 * static fields, which nothing in it reads or writes.
 */
using System.Drawing;
using System.Windows.Forms;

namespace ＮＳＦ曲番変更とプレイ時間設定
{
	static class Module1
	{
		public static byte[] NsfSngSeqChgV2;
		public static int 全リスト作成_SW;
		public static int マウス下;
		public static int マウス右;
		public static int mouse_right;
		public static int mouse_left;
		public static int ドラッグ送信;
		public static int ドラッグ送信番号;
		public static int ドラッグ受信番号;

		public static void リストビュー２色設定(ListView lv, Color color1, Color color2)
		{
			//すべての項目をループする
			foreach (ListViewItem item in lv.Items) {
				//背景色を変える
				if (item.Index % 2 == 0) {
					//偶数のときの色設定
					item.BackColor = color1;
				} else {
					//奇数のときの色設定
					item.BackColor = color2;
					// Only odd rows copy their color into every subitem; even rows set the item's
					// color alone.
					foreach (ListViewItem.ListViewSubItem subItem in item.SubItems)
						subItem.BackColor = item.BackColor;
				}
			}
		}

		/// <summary>
		/// Returns 0 when all bytes match and 1 at the first difference.
		/// </summary>
		public static int MemComp(byte[] 比較データ１, int 開始位置１, byte[] 比較データ２, int 開始位置２, int 比較バイト数)
		{
			// There are no bounds checks, so a range past either array throws
			// IndexOutOfRangeException. A count of 0 returns 0, and the result says only equal or
			// not, never which side is greater.
			for (int ss = 0; ss < 比較バイト数; ss++) {
				if (比較データ１[開始位置１ + ss] != 比較データ２[開始位置２ + ss])
					return 1;
			}
			return 0;
		}

		public static void MemCopy2(byte[] 入力文字列, int 開始位置１, ref byte[] 出力文字列, int 開始位置２, int len)
		{
			// Bytes are copied forward one at a time. If source and destination are one array and
			// the destination starts inside the source range after it, bytes already overwritten
			// are read again.
			for (int ss = 0; ss < len; ss++)
				出力文字列[開始位置２ + ss] = 入力文字列[開始位置１ + ss];
		}

		public static void MemSet(ref byte[] 出力, byte 値, int len)
		{
			// Filling always starts at index 0; a len past the array length throws.
			for (int ss = 0; ss < len; ss++)
				出力[ss] = 値;
		}
	}
}
