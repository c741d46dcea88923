/*
 * Three static holders share state for lock and unlock handling. EventLocked keeps the device id
 * and opened door id of the latest event. LockUnlockEventQue buffers door ids first in, first out.
 * LockUnlockUnitStatus holds usage, unlock and event-enable flags for the COF and BOF doors, and
 * IsVisibleCOFB is derived from those flags.
 */
using System;
using System.Collections;
using System.Collections.Generic;

using glory = POSStandard.glory.lantafen;

namespace POSStandard
{
    /// <summary>
    /// AllLockedの情報を管理するクラス
    /// </summary>
    public class EventLocked
    {
        /// <summary>デバイスのID</summary>
        private static string mDevID = null;
        /// <summary>開かれたデバイスのドアのID</summary>
        private static int mOpenDeviceDoorID;

        /// <summary>デバイスのID</summary>
        public static string DevID
        {
            get { return mDevID; }
            set { mDevID = value; }
        }
        /// <summary>開かれたデバイスのドアのID</summary>
        public static int OpenDeviceDoorID
        {
            get { return mOpenDeviceDoorID; }
            set { mOpenDeviceDoorID = value; }
        }
    }
    /// <summary>
    /// イベントの情報を管理するクラス
    /// </summary>
    public class LockUnlockEventQue
    {
        /// <summary>キュー</summary>
        private static Queue mEventQue = new Queue();

        /// <summary>
        /// リストを初期化する
        /// </summary>
        public static void init()
        {
            // Drops every queued id, so later getInt calls return 0 until addInt runs again.
            mEventQue.Clear();
        }

        /// <summary>
        /// 情報を追加する
        /// </summary>
        /// <param name="nVal">追加するデバイスのドアのIDが格納された変数</param>
        /// <returns>キュー内の情報の数</returns>
        public static int addInt(int nVal)
        {
            // The non-generic Queue boxes each int, and getInt's cast relies on only ints being
            // added through this method.
            mEventQue.Enqueue(nVal);

            // The count includes the value just added, so the first add after init returns 1.
            return mEventQue.Count;
        }

        /// <summary>
        /// 情報を取り出す
        /// </summary>
        /// <returns>生成した情報</returns>
        public static int getInt()
        {
            // An empty queue yields 0, so a queued door id of 0 cannot be told apart from an empty
            // queue.
            if (0 >= mEventQue.Count)
            {
                return 0;
            }

            // Removes the oldest id, so ids come out in the order addInt stored them.
            return (int)mEventQue.Dequeue();
        }
    }
    /// <summary>
    /// All Lock/Unlock商品サービスで使用する情報を管理するクラス
    /// </summary>
    public class LockUnlockUnitStatus
    {
        /// <summary>COF/BOFを使用するか</summary>
        private static bool mIsUsedCOFB;
        /// <summary>COF/BOFを使用するかのプロパティ</summary>
        public static bool IsUsedCOFB
        {
            get { return mIsUsedCOFB; }
            set { mIsUsedCOFB = value; }
        }

        /// <summary>BOFが解錠済みかのフラグ</summary>
        private static bool mIsUnlockBill;
        /// <summary>BOFが解錠済みかのフラグのプロパティ</summary>
        public static bool IsUnlockBill
        {
            get { return mIsUnlockBill; }
            set { mIsUnlockBill = value; }
        }

        /// <summary>COFが解錠済みかのフラグ</summary>
        private static bool mIsUnlockCoin;
        /// <summary>COFが解錠済みかのフラグのプロパティ</summary>
        public static bool IsUnlockCoin
        {
            get { return mIsUnlockCoin; }
            set { mIsUnlockCoin = value; }
        }

        /// <summary>COFのドアの状態変化イベントがEnabledかどうか</summary>
        private static bool mIsEnabledLockUnlockCoin;
        /// <summary>COFのドアの状態変化イベントがEnabledかどうかのプロパティ</summary>
        public static bool IsEnabledLockUnlockCoin
        {
            get { return mIsEnabledLockUnlockCoin; }
            set { mIsEnabledLockUnlockCoin = value; }
        }

        /// <summary>BOFのドアの状態変化イベントがEnabledかどうか</summary>
        private static bool mIsEnabledLockUnlockBill;
        /// <summary>BOFのドアの状態変化イベントがEnabledかどうかのプロパティ</summary>
        public static bool IsEnabledLockUnlockBill
        {
            get { return mIsEnabledLockUnlockBill; }
            set { mIsEnabledLockUnlockBill = value; }
        }

        /// <summary>外板が表示可能かどうか</summary>
        public static bool IsVisibleCOFB
        {
            get
            {
                bool isVisible = false;
                // Only the coin-side flags count. For example, used true, coin event enabled true
                // and coin not unlocked gives true, and once IsUnlockCoin is set the result turns
                // false. The bill flags have no effect.
                if (mIsUsedCOFB && mIsEnabledLockUnlockCoin && !mIsUnlockCoin)
                {
                    isVisible = true;
                }
                return isVisible;
            }
        }
    }
}
