/*
 * Shows the main currency's payable stock in a three-column grid (denomination, stock, quantity)
 * and turns the quantity column into a list of Denomination requests. fill returns the stock list
 * in row order. getNumberDenomi and getAmountDenomi take that same list back and pair row i with
 * stock[i]. getNumberDenomi reads counts the user typed. getAmountDenomi writes counts it computed
 * from an amount into the grid. Both return only denominations with a positive count.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace POSStandard
{
    /// <summary>
    /// frmCashout、frmCollect共通の金種グリッド：払出可能在高の行と、その枚数
    /// </summary>
    internal static class DenomiGrid
    {
        /// <summary>
        /// 払出可能在高（主通貨）をグリッドに表示する
        /// </summary>
        /// <returns>在高（グリッドの行と同じ順）</returns>
        public static List<Denomination> fill(DataGridView inGrid)
        {
            List<Denomination> stock = InventoryInformation.getInventoryType4Denomi(Properties.Settings.Default.MainCurrency);
            // Sorted by currency ascending, then face value descending, then Devid ascending, so
            // within one currency the rows run from the largest face value down.
            stock.Sort(new MultiKeyComp<Denomination>(
                (x, y) => x.Cc.CompareTo(y.Cc),
                (x, y) => y.Fv.CompareTo(x.Fv),
                (x, y) => x.Devid.CompareTo(y.Devid)));
            for (int i = 0; i < stock.Count; i++)
            {
                // Fv is held in hundredths, so Fv 1000 with Cc "EUR" shows as "10.00 EUR". The
                // quantity column starts at "0".
                inGrid.Rows.Add(String.Format(CultureResources.Culture, "{0:N2} {1}", stock[i].Fv / 100d, stock[i].Cc),
                    stock[i].Piece.ToString(), "0");
            }
            // Callers must keep this exact list, because the grid has no other link from a row to
            // its Denomination.
            return stock;
        }

        /// <summary>
        /// 枚数指定：入力された枚数を在高と照合して金種を作る
        /// </summary>
        /// <returns>金種、入力エラーの場合null（メッセージ表示済み）</returns>
        public static List<Denomination> getNumberDenomi(DataGridView inGrid, int inColumn, List<Denomination> inStock)
        {
            List<Denomination> denomi = new List<Denomination>();
            for (int i = 0; i < inStock.Count; i++)
            {
                int piece;
                string text = Convert.ToString(inGrid.Rows[i].Cells[inColumn].Value);
                // An empty cell has a null Value, which Convert.ToString turns into "". That fails
                // TryParse and gives the input-number message.
                if (!int.TryParse(text, out piece) || piece < 0)
                {
                    showMessage(Properties.Resources.ALERT_INPUT_NUMBER);
                    return null;
                }
                // Compared with the stock captured when fill ran, not a fresh reading.
                if (piece > inStock[i].Piece)
                {
                    showMessage(Properties.Resources.ALERT_OVER_NUMBER);
                    return null;
                }
                if (0 < piece)
                {
                    denomi.Add(newDenomi(inStock[i], piece));
                }
            }
            // A grid of all zeros counts as no input and is rejected.
            if (0 == denomi.Count)
            {
                showMessage(Properties.Resources.ALERT_INPUT_NUMBER);
                return null;
            }
            return denomi;
        }

        /// <summary>
        /// 金額指定：金額をcalcLCVで在高の金種に割り当て、枚数をグリッドに表示する
        /// </summary>
        /// <returns>金種、割り当てられない場合null</returns>
        public static List<Denomination> getAmountDenomi(DataGridView inGrid, int inColumn, List<Denomination> inStock, double inAmount)
        {
            List<Denomination> result = new List<Denomination>();
            // The amount is turned into hundredths, so 12.50 becomes 1250. A new list is passed,
            // so the order of inStock's own list stays tied to the grid rows.
            long rest = CommonUtility.calcLCV(Properties.Settings.Default.MainCurrency, (long)Math.Round(inAmount * 100d),
                new List<Denomination>(inStock), ref result);
            // Any remainder means the amount could not be fully allocated. Null is returned with
            // no message shown and the grid untouched.
            if (0 != rest)
            {
                return null;
            }

            List<Denomination> denomi = new List<Denomination>();
            for (int i = 0; i < inStock.Count; i++)
            {
                int piece = 0;
                for (int j = 0; j < result.Count; j++)
                {
                    // Matched on face value and Devid only. If several results match, the last one
                    // wins.
                    if (result[j].Fv == inStock[i].Fv && result[j].Devid == inStock[i].Devid)
                    {
                        piece = result[j].Piece;
                    }
                }
                // Every row is written, zeros included, so this replaces any counts typed earlier.
                inGrid.Rows[i].Cells[inColumn].Value = piece.ToString();
                if (0 < piece)
                {
                    denomi.Add(newDenomi(inStock[i], piece));
                }
            }
            return denomi;
        }

        private static Denomination newDenomi(Denomination inStock, int inPiece)
        {
            Denomination denomi = new Denomination();
            // Copies the stock entry's identity fields with the requested count. The stock entry
            // keeps its own Piece.
            denomi.putData(inStock.Cc, inStock.Fv, inStock.Revision, inPiece, inStock.Devid);
            return denomi;
        }

        private static void showMessage(string inMessage)
        {
            frmMessage dlg = new frmMessage();
            dlg.Message = inMessage;
            dlg.ShowDialog();
        }
    }
}
