/*
 * Event data holding an edited cell's column, row and text; the constructor takes the column
 * before the row.
 */
using System;

namespace PrireRel.Controls
{
    /// <summary>
    /// 用来在触发事件时，报告文本框编辑结果
    ///Column表示编辑结束时列号，Row表示编辑结束时行号
    ///Value表示编辑后文本框取值
    /// </summary>
    public class GridCellEventArgs : System.EventArgs
    {
        public int Row, Column;
        public string Value;
        public GridCellEventArgs(int C, int R, string V)
        {
            Row = R;
            Column = C;
            Value = V;
        }

        /// <summary>
        /// A property, not an override of ToString(); column 2, row 5 and value x give (2,5)=x.
        /// </summary>
        public object ToString
        {
            get
            {
                return "(" + Column + "," + Row + ")=" + Value;
            }
        }
    }
}
