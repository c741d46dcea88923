/*
 * Runs a background TCP listener that accepts one connection at a time and splits the incoming
 * ASCII stream at NUL characters into messages. Each message is cut into BbxEventRequest XML
 * fragments, and each fragment is dispatched by its first child element. Heartbeats restart a
 * one-second timer whose ticks count toward a timeout; when no heartbeat arrives in time, the
 * process and cash-out forms are told the heartbeat was lost. Status, device and inventory events
 * write into shared static holders such as StatusChangeEvent, EventLocked, DepositCount and
 * InventoryInformation, then call the matching form methods. FrmProcess must be set before
 * threadStart, because both listen loops poll it and the handlers call it directly.
 */
using System;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Xml;
using System.Threading;
using System.Timers;
using System.Collections.Generic;

namespace POSStandard
{
	public partial class EventListener
	{
		/// <summary>インスタンスを格納する変数</summary>
		private static EventListener clsEventListener = new EventListener();
		/// <summary>コンストラクタ</summary>
		public EventListener()
		{
		}
		
		/// <summary>
		/// Returns the instance created in the static field initializer, so the forms registered
		/// through the setters and the listener thread work on the same fields and timer.
		/// </summary>
		public static EventListener GetInstance()
		{
			return clsEventListener;
		}
		
		
		/// <summary>接続先IPアドレス</summary>
		private string mIPAddress = string.Empty;
		/// <summary>BBX接続ポート番号</summary>
		private int mPortNo;
		/// <summary>ハートビート応答タイムアウト監視用タイマ</summary>
		private System.Timers.Timer timer = new System.Timers.Timer();
		/// <summary>タイマカウント</summary>
		private int mTimerCount;
		/// <summary>タイマカウント判定値</summary>
		private int mTimeOutValue;
		/// <summary>タイムアウト判定</summary>
		private bool mIsTimeout;
		
		/// <summary>
		/// タイマ情報を初期化する
		/// </summary>
		private void timerInit()
		{
			// Resets the heartbeat window: the count restarts at zero and the flag clears, and
			// with a 1000 ms interval each Elapsed tick adds one second. With a limit of N, the
			// tick that makes the count N+1 sets the flag and the following tick reports the loss,
			// so about N+2 seconds pass without a heartbeat before the forms hear of it.
			mTimerCount = 0;
			timer.Interval = 1000;
			mIsTimeout = false;
			mTimeOutValue = Const.Timer.HEARTBEAT_TIMEOUT;
		}
		/// <summary>
		/// タイマの開始、登録
		/// </summary>
		private void startTimer()
		{
			// Subscribes before starting, and callers pair this with stopTimer so the handler
			// stays attached once per running period; a second subscription would make each tick
			// count more than once.
			timer.Elapsed += new System.Timers.ElapsedEventHandler(timer_Event_Tick);
			timer.Start();
		}
		/// <summary>
		/// タイマの停止と登録解除
		/// </summary>
		private void stopTimer()
		{
			// Removing a new delegate for the same method and instance matches the one added in
			// startTimer, so this detaches it.
			timer.Stop();
			timer.Elapsed -= new System.Timers.ElapsedEventHandler(timer_Event_Tick);
		}
		
		/// <summary>
		/// Set through the write-only properties below; the cash-out and exchange forms are checked
		/// for null before each call and are notified only when registered.
		/// </summary>
		private frmProcess mFrmProcess;
		private frmCashout mFrmCashout;
		private frmCollect mFrmCollect;
		private frmExchange mFrmExchange;

		/// <summary>処理画面フォームオブジェクトをセットするプロパティ</summary>
		public frmProcess FrmProcess
		{
			set { mFrmProcess = value; }
		}
		/// <summary>出金画面フォームオブジェクトをセットするプロパティ</summary>
		public frmCashout FrmCashout
		{
			set { mFrmCashout = value; }
		}
		/// <summary>集計画面フォームオブジェクトをセットするプロパティ</summary>
		public frmCollect FrmCollect
		{
			set { mFrmCollect = value; }
		}
		/// <summary>両替画面フォームオブジェクトをセットするプロパティ</summary>
		public frmExchange FrmExchange
		{
			set { mFrmExchange = value; }
		}
		
		/// <summary>
		/// Stores the address and port, then starts the listener on a background thread so it does
		/// not keep the process alive at exit; the listener binds to every local interface on the
		/// stored port, and the stored address is not used for binding.
		/// </summary>
		public void threadStart(string inIPAddress, int inPort)
		{
			mIPAddress = inIPAddress;
			mPortNo = inPort;

			//socket待ち受け処理Thread起動
			Thread thread = new Thread(new ThreadStart(this.startListening));
			thread.IsBackground = true;
			thread.Start();
		}
		
		/// <summary>
		/// BBXからのイベント通信を待ち受けするメソッド
		/// </summary>
		public void startListening()
		{
			// Declared outside the try so the finally block can stop whichever listener the
			// current pass created.
			TcpListener server = null;
			// Counts consecutive failures across passes; it is reset when a client connects and
			// caps how many exceptions get logged.
			int connectingErrorCounter = 0;
			// Each pass creates a fresh listener, waits for one client and serves it until it
			// disconnects or a stop is requested; after an error or a disconnect the loop binds
			// again.
			while (!mFrmProcess.IsStopListeningThread())
			{
				try
				{
					IPAddress localAddr = IPAddress.Any;

					server = new TcpListener(localAddr, mPortNo);

					// Start listening for client requests.
					server.Start();
					
					LogWriter.writeDebugLog("Waiting for a connection... ");
					
					// Perform a blocking call to accept requests.
					TcpClient client = server.AcceptTcpClient();
					// AcceptTcpClient blocks until a peer connects, so a stop request is only seen
					// after a connection arrives or an exception occurs.
					LogWriter.writeDebugLog("Connected!");

					String data = null;
					String receiveData = null;
					// Accumulates text across reads, because one message can span several reads
					// and one read can hold several messages.
					String msg = null;

					// Get a stream object for reading and writing
					NetworkStream stream = client.GetStream();
					
					// A successful connection clears the failure count, so a later run of errors
					// is logged again up to the cap.
					connectingErrorCounter = 0;
					do 
					{
						int bytesRead;
						
						// A new buffer sized to the socket's receive buffer is allocated for every
						// read.
						byte[] received = new byte[client.ReceiveBufferSize];

						// Loop to receive all the data sent by the client.
						if (stream.CanRead)
						{
							// Read blocks until data arrives; a return of 0 means the peer closed
							// the connection, which ends this client so the outer loop can bind
							// again.
							bytesRead = stream.Read(received, 0, client.ReceiveBufferSize);
							if (0 == bytesRead) break;
						}
						else
						{
							LogWriter.writeDebugLog("stream.CanRead false");
							break;
						}


						// Translate data bytes to a ASCII string.
						data = System.Text.Encoding.ASCII.GetString(received, 0, bytesRead);
						
						// Encoding.ASCII turns any byte above 127 into '?'.
						msg += data;

						// Messages end with a NUL character. For example, with msg "A\0B\0C" the
						// loop handles A, then B, and leaves "C" in msg for the next read to
						// complete.
						int pos = msg.IndexOf("\0");
						if(-1 < pos)
						{
							while(-1 < pos)
							{
								receiveData = msg.Substring(0, pos);
								LogWriter.writeDebugLog("Received: {0}", receiveData);
								// Dispatch runs on this listener thread, so the form methods it
								// reaches are entered from a non-UI thread.
								receiveStatusChangeEvent(receiveData);

								msg = msg.Substring(pos + 1);
								pos = msg.IndexOf("\0");
							}
						}

						//イベント通信スレッド中止状態チェック
					} while (!mFrmProcess.IsStopListeningThread());
					
					// Reached when the stop flag is set, the peer closes or the stream cannot be
					// read; the client is closed and the outer loop decides whether to listen
					// again.
					LogWriter.writeDebugLog("Listening Stop");
					// Shutdown and end connection
					client.Close();

				}
				catch (SocketException e)
				{
					// The full exception is logged only while the count is below
					// SOCKET_LOGWRITE_COUNT_MAX. One marker line is written when the count reaches
					// the limit, and nothing more is logged until a connection resets the count.
					connectingErrorCounter++;
					if (Const.Socket.SOCKET_LOGWRITE_COUNT_MAX > connectingErrorCounter)
					{
						LogWriter.writeDebugLog(string.Format("SocketException: {0}", e));
					}
					else if (Const.Socket.SOCKET_LOGWRITE_COUNT_MAX == connectingErrorCounter)
					{
						LogWriter.writeDebugLog(string.Format("SocketException: LogWriteCounterOver"));
					}
				}
				catch (Exception e)
				{
					// Uses the same capped logging as socket errors and shares one counter with
					// them, so both kinds together count toward the limit.
					connectingErrorCounter++;
					if (Const.Socket.SOCKET_LOGWRITE_COUNT_MAX > connectingErrorCounter)
					{
						LogWriter.writeDebugLog(string.Format("Exception: {0}", e));
					}
					else if (Const.Socket.SOCKET_LOGWRITE_COUNT_MAX == connectingErrorCounter)
					{
						LogWriter.writeDebugLog(string.Format("Exception: LogWriteCounterOver"));
					}
				}
				
				finally
				{
					// Stops the listener after every pass, whether it succeeded or failed, so the
					// port can be bound again on the next pass.
					if (null != server)
					{
						server.Stop();
					}
				}
			}
			
			// Reached once the stop flag is seen between passes; the thread then ends.
			LogWriter.writeDebugLog("\nHit enter to continue...");
		}

		/// <summary>
		/// BBX通信：イベント通信応答分析処理
		/// </summary>
		private void receiveStatusChangeEvent(string receiveData)
		{
			try
			{
				// An empty message, such as two NULs in a row, is skipped.
				if (string.Empty != receiveData)
				{
					// One message may hold several BbxEventRequest elements, and each is parsed on
					// its own. An exception from one element stops the rest of this message, but
					// it is logged here and does not end the listener.
					List<string> requestList = divideElementString(receiveData, "BbxEventRequest");
			
					if (null != requestList && 0 < requestList.Count)
					{
						// イベント通信のサイズ分ループ
						for (int index = 0; index < requestList.Count; index++)
						{
							// イベント通信を解析
							analysisEventXml(requestList[index]);
						}
					}
				}
			}
			catch (ApplicationException e)
			{
				LogWriter.writeDebugLog(e.ToString());
			}
			catch (Exception e)
			{
				LogWriter.writeDebugLog(e.ToString());
			}
		}

		/// <summary>
		/// Parses one BbxEventRequest document and acts only on its first child, which may be
		/// HeartBeatEvent, StatusChangeEvent, GlyCashierEvent or InventoryResponse; other names are
		/// ignored. Malformed XML throws from LoadXml and is caught by receiveStatusChangeEvent.
		/// </summary>
		private void analysisEventXml(string inEventXml)
		{
		    XmlDocument xml = new XmlDocument();
    
		    xml.LoadXml(inEventXml);
		    
		    // "BbxEventRequest"のエレメント
		    XmlNode requestElem = xml["BbxEventRequest"];
		    if (null != requestElem && requestElem.HasChildNodes)
		    {
		    	// "BbxEventRequest"の子エレメント
		        XmlNode elem = requestElem.FirstChild;
		        // A heartbeat tells the forms the link is alive and restarts the timeout window
		        // from zero.
		        if (elem.Name.Equals("HeartBeatEvent"))
		        {
		        	// 既存ハートビートの場合
		        	//・その他処理時にハートビート受信を通知
		        	mFrmProcess.receiveHeartBeat();
		        	if (null != mFrmCashout)
		        	{
		        		mFrmCashout.receiveHeartBeat();
		        	}
		        	
		        	//・既存タイマイベントを停止
		        	//・タイマー情報初期化
		        	//・イベント登録，タイマー開始
					if (timer.Enabled)
					{
		        		//タイマイベントを停止
		        		stopTimer();
					}
					// Stopping, resetting and starting in this order keeps exactly one Elapsed
					// subscription and a fresh count; after a timeout the timer is already
					// stopped, so only the reset and start run.
					timerInit();
					startTimer();
		        }
		        else if (elem.Name.Equals("StatusChangeEvent"))
		        {
		        	// BBXステータス変更の場合
					if (elem.HasChildNodes)
					{
						XmlNode statusChangeElem = elem.FirstChild;
						// Children are handled in document order, so an Amount is checked against
						// the Status that precedes it in the same event or, if there is none, the
						// Status stored from an earlier event.
						for (; null != statusChangeElem; statusChangeElem = statusChangeElem.NextSibling)
						{
							if (statusChangeElem.Name.Equals("Status"))
							{
								// Status is kept as text, and the process form is notified for
								// every Status element.
								StatusChangeEvent.Status = statusChangeElem.InnerText;
								mFrmProcess.setBBXStatusChange();
								continue;
							}
							
							if (statusChangeElem.Name.Equals("Amount"))
							{
								// The amount is only taken while the stored status is one of the
								// two receiving states, compared as their numeric values in text
								// form; in any other status it is dropped.
								if (StatusChangeEvent.Status == ((int)BbxSStatus.BBXSSTATUS_RECEIVEREADY).ToString() 
									|| StatusChangeEvent.Status == ((int)BbxSStatus.BBXSSTATUS_RECEIVING).ToString())
								{
									StatusChangeEvent.Amount = CommonUtility.getDoubleTextValue(statusChangeElem.InnerText);
									mFrmProcess.setDepositStatusChange();
									if (null != mFrmExchange)
									{
										mFrmExchange.setDepositStatusChange();
									}
								}

								continue;
							}
							
							// Error, User and SeqNo children are recognised and skipped, as is any
							// element not listed.
							if (statusChangeElem.Name.Equals("Error"))
							{
								continue;
							}
							
							if (statusChangeElem.Name.Equals("User"))
							{
								continue;
							}
							
							if (statusChangeElem.Name.Equals("SeqNo"))
							{
								continue;
							}
						}
					}
		        }
		        else if (elem.Name.Equals("GlyCashierEvent"))
		        {
		        	// デバイスからのステータス変更と推測
		        	// 詳細を解析して通知処理を分別する必要がある
		        	if (elem.HasChildNodes)
		        	{
		        		// Only the first child of GlyCashierEvent decides the event kind, and
		        		// several kinds are recognised without any action.
		        		XmlNode devStatChangeNode = elem.FirstChild;
                        // devid is read from GlyCashierEvent itself and copied into the holders
                        // below; when the attribute is missing the indexer yields null, reading
                        // Value throws, and the caller's catch drops the request.
                        String devID = elem.Attributes["devid"].Value;

						if (devStatChangeNode.Name.Equals("eventOpen"))
						{
							// デバイスのドア開放検知
						}
						else if (devStatChangeNode.Name.Equals("eventClose"))
						{
							// デバイスのドア閉止検知
						}
						else if (devStatChangeNode.Name.Equals("eventWaitForRemoving"))
						{
							// 取り出し待機中検知
						}
						else if (devStatChangeNode.Name.Equals("eventRemoved"))
						{
							// 取り出し中検知
						}
						else if (devStatChangeNode.Name.Equals("eventStatusChange"))
						{
							// デバイス状態変更の場合
							if (devStatChangeNode.HasChildNodes)
							{
								XmlNode statusChangeElem = devStatChangeNode.FirstChild;
								for (; null != statusChangeElem; statusChangeElem = statusChangeElem.NextSibling)
								{
									// Each DeviceStatusID child overwrites the stored id and
									// notifies the process form, so several children cause several
									// notifications and the last value remains.
									if (statusChangeElem.Name.Equals("DeviceStatusID"))
									{
										//デバイス状態変更情報保持
										EventStatusChange.DevID = devID;
										EventStatusChange.DevStatusID = statusChangeElem.InnerText;
		                        		mFrmProcess.setDeviceStatusChange();
									}
								}
							}
						}
						else if (devStatChangeNode.Name.Equals("eventWaitForInsertion"))
						{
							// 投入待機中検知
							EventLocked.DevID = devID;
							// Only the device id is stored before the process form is notified; no
							// further payload is read for this event.
							mFrmProcess.receiveWaitForInsertionEvent();
						}
						else if (devStatChangeNode.Name.Equals("eventOpened"))
						{
							// デバイスのドア開放検知
							//DevicePositionIDの取得
							foreach (XmlNode currentNode in devStatChangeNode)
							{
								// When several DevicePositionId children exist the last one wins;
								// int.Parse throws on non-numeric text, which drops the event
								// before the form is notified.
								if ("DevicePositionId".Equals(currentNode.Name))
								{
									EventLocked.OpenDeviceDoorID = int.Parse(currentNode.InnerText);
								}
							}
							
							EventLocked.DevID = devID;               
							mFrmProcess.receiveOpenedEvent();
						}
						else if (devStatChangeNode.Name.Equals("eventEmpty"))
						{
							// 金種の在高状況通知 エンプティ状態
						}
						else if (devStatChangeNode.Name.Equals("eventLow"))
						{
							// Boxの在高状況通知 ロー状態
						}
						else if (devStatChangeNode.Name.Equals("eventExist"))
						{
							// 金種の在高状況通知 エンプティ解除状態
						}
						else if (devStatChangeNode.Name.Equals("eventHigh"))
						{
							// 金種の在高状況通知 フルニア状態
						}
						else if (devStatChangeNode.Name.Equals("eventFull"))
						{
							// 金種の在高状況通知 フル状態
							if (devStatChangeNode.HasChildNodes)
							{
								// Only the first child is taken as the position id, whatever its
								// name; the holder is reset and filled, but no form is notified
								// here.
								XmlNode eventFullNode = devStatChangeNode.FirstChild;
								EventFull.initialize();
								EventFull.DevicePositionId = eventFullNode.InnerText;
							}
						}
						else if (devStatChangeNode.Name.Equals("eventError"))
						{
							// デバイスのエラー通知
							if (devStatChangeNode.HasChildNodes)
							{
								XmlNode eventErrorNode = devStatChangeNode.FirstChild;
								// The holder is reset before reading, so a field missing from this
								// event keeps its initialized value rather than the value from an
								// earlier event.
								EventError.initialize();
								for (; null != eventErrorNode; eventErrorNode = eventErrorNode.NextSibling)
								{
									if ("ErrorCode".Equals(eventErrorNode.Name))
									{
										EventError.ErrorCode = eventErrorNode.InnerText;
									}
									else if ("RecoveryURL".Equals(eventErrorNode.Name))
									{
										EventError.RecoveryURL = eventErrorNode.InnerText;
									}
								}

								// The process form is told of the error only when a non-empty
								// RecoveryURL came with it; an ErrorCode alone is stored without
								// notice.
								if ((null != EventError.RecoveryURL) && (string.Empty != EventError.RecoveryURL))
								{
									mFrmProcess.errorOccur();
								}
							}
						}
						else if (devStatChangeNode.Name.Equals("eventDepositCountChange"))
						{
							// 投入（入金）枚数カウンタ増加検知
							//DepositCountを全てクリアする
							DepositCount.clear();
							if (devStatChangeNode.HasChildNodes)
							{
								// The children are counted first so that DepositCount can be sized
								// before it is filled.
								int chsize = 0;
								XmlNode child_node = devStatChangeNode.FirstChild;
								while(child_node != null)
								{
									++ chsize;
									child_node = child_node.NextSibling ;	
								}
		                		
		                		child_node = devStatChangeNode.FirstChild;
								DepositCount.initialize(chsize);
								// Entries are written from the last index down. With three
								// children, the first goes to index 2, the second to 1 and the
								// third to 0, so Denom holds them in reverse document order.
								for (; null != child_node; child_node = child_node.NextSibling)
								{
									// Every child must carry cc and fv attributes; for a missing
									// one GetNamedItem returns null, reading Value throws, and the
									// event is dropped.
									string currency_code =  child_node.Attributes.GetNamedItem("cc").Value;
									int value = int.Parse(child_node.Attributes.GetNamedItem("fv").Value);
									// Piece stays 0 when a denomination has no Piece child.
									int piece = 0;
									
									if(child_node.HasChildNodes)
									{
										for(XmlNode grandChild = child_node.FirstChild; null != grandChild; grandChild = grandChild.NextSibling)
										{
											if(grandChild.Name.Equals("Piece"))
											{
												piece = int.Parse(grandChild.InnerText);
											}
										}
									}
									
									//DenominationはすでにClearで初期化されているのでputData()を利用する
									DepositCount.Denom[--chsize].putData(currency_code,value,piece);
            						
								}
		                    }
						}
						else if (devStatChangeNode.Name.Equals("eventLogReadProgress"))
						{
							// 搬送ログ読み込み中
						}
						else if (devStatChangeNode.Name.Equals("eventLocked") || devStatChangeNode.Name.Equals("eventClosed"))
						{
							// 入金庫がロックする
							if (devStatChangeNode.HasChildNodes)
							{
								XmlNode lockEventNode = devStatChangeNode.FirstChild;
								for (; null != lockEventNode; lockEventNode = lockEventNode.NextSibling)
								{
									// Only the collection door and COFB door positions lead to a
									// notification, and both branches store the device id and call
									// receiveLockDoorEvent, once for each matching
									// DevicePositionId; eventLocked and eventClosed are handled
									// alike.
									if ("DevicePositionId".Equals(lockEventNode.Name))
									{
										int devicepositionid = int.Parse(lockEventNode.InnerText);
										// COLLECTION_DOOR(1):入金庫
										// COFB_DOOR(73):入金庫
										if (Const.DeviceDoorId.COLLECTION_DOOR == devicepositionid)
										{
											EventLocked.DevID = devID;               
											mFrmProcess.receiveLockDoorEvent();
										}
										else if (Const.DeviceDoorId.COFB_DOOR == devicepositionid)
										{
											EventLocked.DevID = devID;               
											mFrmProcess.receiveLockDoorEvent();
										}
									}
								}
							}
						}
					}
				}
				else if (elem.Name.Equals("InventoryResponse"))
				{
					//イベント通信での棚卸情報通知
					InventoryInformation.ClsCashUnitsList.Clear();
					// Set only when a collect-type Cash element is stored, so the process form is
					// refreshed only then, even though CashUnits and deposit-type Cash data are
					// also replaced.
					bool isInventoryUpdated = false;
					if (elem.HasChildNodes)
					{
						XmlNode inventoryElem = elem.FirstChild;
						for (; null != inventoryElem; inventoryElem = inventoryElem.NextSibling)
						{
							if (inventoryElem.Name.Equals("Id"))
							{
								continue;
							}

							if (inventoryElem.Name.Equals("SeqNo"))
							{
								continue;
							}

							if (inventoryElem.Name.Equals("User"))
							{
								continue;
							}

							// Each CashUnits element becomes one object in the list, which was
							// cleared above, so the list reflects only this response.
							if (inventoryElem.Name.Equals("CashUnits"))
							{
								CashUnits clsCashUnits = new CashUnits();
								if (inventoryElem.HasChildNodes)
								{
									// The children are counted before filling so that initialize
									// can size the unit array; devid on the CashUnits element is
									// parsed as an integer.
									int cashUnitsSize = 0;
									XmlNode child_node = inventoryElem.FirstChild;
									while(null != child_node)
									{
										child_node = child_node.NextSibling;
										cashUnitsSize ++;
									}
									
									clsCashUnits.initialize(cashUnitsSize);
									clsCashUnits.Devid = int.Parse(inventoryElem.Attributes.GetNamedItem("devid").Value);

									child_node = inventoryElem.FirstChild;
									int count = 0;
									while( null != child_node )
									{
										CashUnit clsCashUnit = new CashUnit();
										int unitno = 0;
										int status = 0;
										
										if (child_node.Attributes.GetNamedItem("unitno").Value != null)
										{
											unitno = int.Parse(child_node.Attributes.GetNamedItem("unitno").Value);
										}
										if (child_node.Attributes.GetNamedItem("st").Value != null)
										{
											status = int.Parse(child_node.Attributes.GetNamedItem("st").Value);
										}
										
										// A unit element with no children leaves its slot
										// untouched here, and its unitno and st are not stored,
										// though count still advances.
										if(child_node.HasChildNodes)
										{
											int childrenSize = 0;
											XmlNode grandChild = child_node.FirstChild;
											while( null != grandChild )
											{
												grandChild = grandChild.NextSibling;
												childrenSize ++;
											}
											
											// The unit's slot is sized to its denomination count,
											// and then each denomination's cc, fv, Piece and
											// Status is written by index.
											clsCashUnits.ClsCashUnit[count].initialize(childrenSize);
											clsCashUnits.ClsCashUnit[count].UnitNo = unitno;
											clsCashUnits.ClsCashUnit[count].Status = status;
											
											grandChild = child_node.FirstChild;
											int grandCount = 0;
											while(null != grandChild)
											{
												clsCashUnits.ClsCashUnit[count].Denom[grandCount].Cc = grandChild.Attributes.GetNamedItem("cc").Value;
												if (grandChild.Attributes.GetNamedItem("fv").Value != null)
												{
													clsCashUnits.ClsCashUnit[count].Denom[grandCount].Fv = int.Parse(grandChild.Attributes.GetNamedItem("fv").Value);
												}
												else
												{
													clsCashUnits.ClsCashUnit[count].Denom[grandCount].Fv = 0;
												}
												
												if (grandChild.HasChildNodes)
												{
													for (XmlNode ggc=grandChild.FirstChild; null != ggc; ggc = ggc.NextSibling)
													{
														// Piece and Status child texts are parsed as
														// integers, and other children are ignored.
														if (ggc.Name.Equals("Piece"))
														{
															clsCashUnits.ClsCashUnit[count].Denom[grandCount].Piece = int.Parse(ggc.InnerText);
														}
														else if (ggc.Name.Equals("Status"))
														{
															clsCashUnits.ClsCashUnit[count].Denom[grandCount].Status = int.Parse(ggc.InnerText);
														}
													}
												}
												grandChild = grandChild.NextSibling;
												grandCount ++;
											}
										}
										child_node = child_node.NextSibling;
										count ++;
									}
								}
								// An empty CashUnits element is also added, without initialize
								// having been called.
								InventoryInformation.ClsCashUnitsList.Add(clsCashUnits);
							}
							else if (inventoryElem.Name.Equals("Cash"))
							{
								//金種情報の取得
								if( inventoryElem.HasChildNodes)
								{
									// Cash denominations are copied as raw strings into
									// DenominationType, and they are counted first so the array
									// can be sized.
									int childSize = 0;
									XmlNode child_node =  inventoryElem.FirstChild;
									while( null != child_node )
									{
										child_node = child_node.NextSibling;
										childSize ++;
									}
									
									POSStandard.glory.lantafen.DenominationType[] denominations = new POSStandard.glory.lantafen.DenominationType[childSize];
									
									child_node = inventoryElem.FirstChild;
									int count = 0;
									while(null != child_node)
									{
										denominations[count] = new POSStandard.glory.lantafen.DenominationType();
										// The cc, fv, rev and devid attributes must all be
										// present, or reading Value throws and the rest of the
										// response is dropped.
										denominations[count].cc = child_node.Attributes.GetNamedItem("cc").Value;
										denominations[count].fv = child_node.Attributes.GetNamedItem("fv").Value;
										denominations[count].rev = child_node.Attributes.GetNamedItem("rev").Value;
										denominations[count].devid = child_node.Attributes.GetNamedItem("devid").Value;
										if (child_node.HasChildNodes)
										{
											for (XmlNode grandchild=child_node.FirstChild; null != grandchild; grandchild = grandchild.NextSibling)
											{
												if (grandchild.Name.Equals("Piece"))
												{
													denominations[count].Piece = grandchild.InnerText;
												}
												else if (grandchild.Name.Equals("Status"))
												{
													denominations[count].Status = grandchild.InnerText;
												}
											}
										}
										child_node = child_node.NextSibling;
										count ++;
									}


									// The type attribute chooses where the array goes:
									// deposit-type results fill ClsCashType3, and collect-type
									// results fill ClsCashType4 and mark the inventory as updated;
									// other types are parsed and then discarded.
									if (inventoryElem.Attributes.GetNamedItem("type").Value != null)
									{
										switch (int.Parse(inventoryElem.Attributes.GetNamedItem("type").Value))
										{
										case (int)CashType.INVENTORY_RESULT_TYPE_DEPOSIT:
											InventoryInformation.ClsCashType3.initialize(denominations.Length);
											InventoryInformation.ClsCashType3.putData(denominations);
											break;
										case (int)CashType.INVENTORY_RESULT_TYPE_COLLECT:
											InventoryInformation.ClsCashType4.initialize(denominations.Length);
											InventoryInformation.ClsCashType4.putData(denominations);
											isInventoryUpdated = true;
											break;
										default:
											break;
										}
									}
								}
							}
						}
						
						// Runs once after all children, so several CashUnits and Cash elements
						// lead to a single setInventory call.
						if (isInventoryUpdated)
						{
							//金種情報設定処理
							mFrmProcess.setInventory();
						}
					}
				}
			}
		}
		
		/// <summary>
		/// プロセス、出金画面の再開処理を通知するイベント
		/// </summary>
		public event EventHandler CompleteWaitForRemoving;
		/// <summary>
		/// 再開処理を通知するイベントの発行メソッド
		/// </summary>
		/// <param name="e">イベント引数</param>
		protected virtual void OnCompleteWaitForRemoving(EventArgs e)
		{
			// Invokes the subscribers with this listener as sender and does nothing when none are
			// attached; the two raisers below follow the same pattern.
			if (null != CompleteWaitForRemoving)
			{
				CompleteWaitForRemoving(this, e);
			}
		}
		
		/// <summary>
		/// エラーを通知するイベント
		/// </summary>
		public event EventHandler CompleteError;
		/// <summary>
		/// エラーを通知するイベントの発行メソッド
		/// </summary>
		/// <param name="e">イベント引数</param>
		protected virtual void OnCompleteError(EventArgs e)
		{
			if (null != CompleteError)
			{
				CompleteError(this, e);
			}
		}
		
		/// <summary>
		/// フルを通知するイベント
		/// </summary>
		public event EventHandler CompleteFull;
		/// <summary>
		/// フルを通知するイベントの発行メソッド
		/// </summary>
		/// <param name="e">イベント引数</param>
		protected virtual void OnCompleteFull(EventArgs e)
		{
			if (null != CompleteFull)
			{
				CompleteFull(this, e);
			}
		}
		
		/// <summary>
		/// タイマーイベント。
		/// 指定間隔毎に呼出すメソッド
		/// </summary>
		/// <param name="sender">イベント発生元</param>
		/// <param name="e">イベント引数</param>
		private void timer_Event_Tick(object sender, System.Timers.ElapsedEventArgs e)
		{
			// Runs each second on a thread-pool thread. After the flag is set, the next tick
			// notifies the forms and stops the timer, so a loss is reported once, and a later
			// heartbeat restarts the cycle.
			try
			{
				if (mIsTimeout)
				{
					// ハートビート途絶を通知
					mFrmProcess.lostHeartBeat();
					if (null != mFrmCashout)
					{
						mFrmCashout.lostHeartBeat();
					}
					stopTimer();
				}
				else
				{
					mTimerCount++;
					// The comparison is strict: if the limit were 3, counts 1 to 3 would pass and
					// the fourth tick would set the flag.
					if (mTimeOutValue < mTimerCount)
					{
						mIsTimeout = true;
					}
				}
			}
			catch (Exception ex)
			{
				// Exceptions from the form calls are logged with a resource message instead of
				// escaping the timer thread.
				string message = Properties.Resources.ERROR_TIMEOUT_PROCESS;
				LogWriter.writeDebugLog(message + "\r\n" + ex.ToString());
			}
		}
		
		/// <summary>
		/// 受信文字列を指定エレメント単位に分割する
		/// </summary>
		/// <param name="strValue">受信文字列</param>
		/// <param name="strElementName">エレメント名</param>
		/// <returns>エレメント文字列のリスト</returns>
		private List<string> divideElementString(string strValue, string strElementName)
		{
			// Returns null for an empty string and otherwise a list, possibly empty. Each pass
			// takes the text from the next start tag through the first end tag, then removes
			// everything up to and including that end tag. For example, "x<A>1</A>y<A>2</A>"
			// yields "<A>1</A>" and "<A>2</A>". An unterminated last element is dropped, and a
			// start tag with attributes does not match.
			List<string> elementList = null;
			string startTag;
			string endTag;
			string element;
			string work = strValue;
			if (string.Empty == work)
			{
				return elementList;
			}
			
			elementList = new List<string>();
			startTag = "<" + strElementName + ">";
			endTag = "</" + strElementName + ">";
			
			int startPos = work.IndexOf(startTag, 0);
			while (-1 != startPos)
			{
				int endPos = work.IndexOf(endTag, 0);
				if (-1 == endPos)
				{
					break;
				}
				element = work.Substring(startPos, endPos + endTag.Length - startPos);
				elementList.Add(element);
				work = work.Remove(0, endPos + endTag.Length);
				startPos = work.IndexOf(startTag, 0);
			}
			return elementList;
		}
	}
}
