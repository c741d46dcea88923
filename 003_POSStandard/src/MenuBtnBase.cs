/*
 * Common state for the menu buttons: a title, an image and an enabled flag. It also has an empty
 * virtual doExecute, which each button class such as Menu3Btn overrides with its state-dependent
 * action.
 */
using System.Drawing;

namespace POSStandard
{
    /// <summary>
    /// メニューボタン基底クラス
    /// </summary>
    class MenuBtnBase : IMenuBtn
    {
        private string mTitle;
        private Image mMenuImage;
        private bool mIsEnable;

        public string Title
        {
            get { return mTitle; }
            set { mTitle = value; }
        }

        public Image MenuImage
        {
            get { return mMenuImage; }
            set { mMenuImage = value; }
        }

        public bool IsEnable
        {
            get { return mIsEnable; }
            set { mIsEnable = value; }
        }

        public virtual void doExecute()
        {
            // 各ボタンに応じて処理を実装
        }
    }
}
