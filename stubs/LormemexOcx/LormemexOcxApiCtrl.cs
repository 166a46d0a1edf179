// Stand-in of the broker's ActiveX order control (ProgId LORMEMEXOCXAPI.LormemexOcxApiCtrl.1) and of the
// trading server behind it: not the broker's code. It keeps logins, certificates, orders and fills in memory,
// reads its users from LormemexOcx.accounts.txt beside this DLL (idno|password|firm|account a line), fills every
// accepted order at once at its price, and answers in the field layouts the client reads. Members the client
// never calls throw NotSupportedException.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using MeltaZa;

namespace LormemexOcx
{
    [ComVisible(true)]
    [ProgId("LORMEMEXOCXAPI.LormemexOcxApiCtrl.1")]
    [ClassInterface(ClassInterfaceType.None)]
    public class LormemexOcxApiCtrl : LormemexOcxApi
    {
        private sealed class User { public string Id, Password, Firm, Account; }

        private sealed class Order
        {
            public string Kind, Firm, Account, Id, OrderNo, Time, Commodity, Month, BuySell, Qty, Price, Exchange, Strike, CallPut;
        }

        private const string NoData = "查無資料";
        private readonly Dictionary<string, User> users = new Dictionary<string, User>(StringComparer.OrdinalIgnoreCase);
        private readonly HashSet<string> tradable = new HashSet<string>();
        private readonly List<Order> orders = new List<Order>();
        private string loginId;
        private int lastOrderNo;

        public event _DLormemexOcxApiEvents_OnOrderRecvEventHandler OnOrderRecv;
        public event _DLormemexOcxApiEvents_OnErrorRecvEventHandler OnErrorRecv;
        public event _DLormemexOcxApiEvents_OnOrderRecv2EventHandler OnOrderRecv2;

        public LormemexOcxApiCtrl()
        {
            string file = Path.Combine(Path.GetDirectoryName(typeof(LormemexOcxApiCtrl).Assembly.Location), "LormemexOcx.accounts.txt");
            if (!File.Exists(file)) return;
            foreach (string line in File.ReadAllLines(file))
            {
                string[] f = line.Split('|');
                if (f.Length >= 4) users[f[0].Trim()] = new User { Id = f[0].Trim(), Password = f[1].Trim(), Firm = f[2].Trim(), Account = f[3].Trim() };
            }
        }

        public int ActiveReportType { get; set; }

        public string Login(string login_id, string login_pass, string login_type)
        {
            User user;
            if (!users.TryGetValue(login_id ?? "", out user) || user.Password != login_pass) return "6002-身分證號或密碼錯誤";
            loginId = user.Id;
            tradable.Add(user.Firm + "|" + user.Account);
            return "OK-登入成功";
        }

        public string Logout()
        {
            if (loginId == null) return "6001-尚未登入";
            loginId = null;
            tradable.Clear();
            return "OK-登出成功";
        }

        public bool isLogin() { return loginId != null; }

        public string isConnect()
        {
            return loginId == null ? "6001-尚未登入" : "6000-連線正常";
        }

        public string AddUserInfo(string idno, string password, string capath)
        {
            User user;
            if (loginId == null) return "6001-尚未登入";
            if (!users.TryGetValue(idno ?? "", out user)) return "6103-無此身分證號";
            if (string.IsNullOrEmpty(capath) || !Directory.Exists(capath)) return "6101-憑證路徑不存在";
            tradable.Add(user.Firm + "|" + user.Account);
            return "OK-憑證設定成功";
        }

        public string ShowAccountList()
        {
            string list = "";
            foreach (User user in users.Values.Where(u => tradable.Contains(u.Firm + "|" + u.Account)))
                list += user.Firm + "|" + user.Account + "|" + user.Id + "\n";
            return list;
        }

        // Order strings, by position: futures 2 commodity, 3 month, 4 B/S, 10 LMT/MKT, 11 price, 14 lots;
        // options 6 strike, 7 C/P, 14 LMT/MKT, 15 price, 18 lots; foreign 6 LMT/MKT, 7 price, 13 exchange, 14 lots.
        public string FutureOrder(string firm, string actno, string order_string)
        {
            return Place("2", firm, actno, order_string, 15, 10, 11, 14, -1, -1, -1);
        }

        public string OptionOrder(string firm, string actno, string order_string)
        {
            return Place("3", firm, actno, order_string, 19, 14, 15, 18, 6, 7, -1);
        }

        public string FFutureOrder(string firm, string actno, string order_string)
        {
            return Place("1", firm, actno, order_string, 15, 6, 7, 14, -1, -1, 13);
        }

        private string Place(string kind, string firm, string actno, string order_string, int count, int market, int price, int qty, int strike, int callPut, int exchange)
        {
            if (loginId == null) return "6001-尚未登入";
            if (!tradable.Contains(firm + "|" + actno)) return "7002-帳號未登入或未設定憑證";
            string[] f = (order_string ?? "").Split('|');
            int lots;
            double px;
            if (f.Length < count || (f[4] != "B" && f[4] != "S") || (f[market] != "LMT" && f[market] != "MKT")
                || !int.TryParse(f[qty], out lots) || lots <= 0 || !double.TryParse(f[price], NumberStyles.Float, CultureInfo.InvariantCulture, out px))
                return "7001-委託資料錯誤：" + order_string;
            Order o = new Order
            {
                Kind = kind, Firm = firm, Account = actno, Id = loginId, OrderNo = (++lastOrderNo).ToString("00000"),
                Time = DateTime.Now.ToString("HH:mm:ss"), Commodity = f[2], Month = f[3], BuySell = f[4], Qty = f[qty], Price = f[price],
                Exchange = exchange < 0 ? "TIM" : f[exchange], Strike = strike < 0 ? "" : f[strike], CallPut = callPut < 0 ? "" : f[callPut]
            };
            orders.Add(o);
            Report(o, "1");
            Report(o, "2");
            return "OK," + o.Time + "," + firm + "," + actno + "," + o.OrderNo;
        }

        /// <summary>Raises OnOrderRecv2 with an order report (1) or its fill (2).</summary>
        private void Report(Order o, string reportKind)
        {
            string[] f;
            if (o.Kind == "1")
                f = Fields(21, 0, reportKind, 2, o.Account, 3, o.OrderNo, 4, o.Exchange, 5, o.Commodity, 6, o.Month, 8, o.BuySell, 9, o.Price, 19, o.Qty, 20, o.Time);
            else
                f = Fields(26, 0, reportKind, 3, o.Firm, 4, o.Account, 6, o.OrderNo, 7, o.OrderNo, 9, o.Time, 10, o.Commodity, 11, o.Month,
                    14, o.Qty, 15, o.BuySell, 16, o.Exchange, 17, o.Price, 24, o.CallPut, 25, o.Strike);
            string type = o.Kind, id = o.Id, data = string.Join("|", f);
            if (OnOrderRecv2 != null) OnOrderRecv2(ref type, ref id, ref data);
        }

        private static string[] Fields(int count, params object[] pairs)
        {
            string[] f = Enumerable.Repeat("", count).ToArray();
            for (int i = 0; i < pairs.Length; i += 2) f[(int)pairs[i]] = (string)pairs[i + 1];
            return f;
        }

        private string Query(string kind, string firm, string actno, Func<Order, string[]> layout)
        {
            string reply = "";
            foreach (Order o in orders.Where(x => x.Kind == kind && x.Firm == firm && x.Account == actno))
                reply += string.Join("|", layout(o)) + "\n";
            return reply == "" ? NoData : reply;
        }

        public string FutureQuery(string firm, string actno)
        {
            return Query("2", firm, actno, o => Fields(37, 1, o.Account, 3, o.OrderNo, 5, o.Exchange, 6, o.Commodity, 12, o.Time, 30, o.Qty, 34, o.Price, 35, o.Month, 36, o.BuySell));
        }

        public string OptionQuery(string firm, string actno)
        {
            return Query("3", firm, actno, o => Fields(39, 1, o.Account, 3, o.OrderNo, 5, o.Exchange, 12, o.Time, 30, o.Qty, 34, o.Price, 35, o.Month, 36, o.Commodity, 37, o.Strike + o.CallPut, 38, o.BuySell));
        }

        public string FutureDealQuery(string firm, string actno)
        {
            return Query("2", firm, actno, o => Fields(21, 2, o.Account, 4, o.OrderNo, 5, o.Exchange, 15, o.Commodity, 16, o.Month, 17, o.BuySell, 18, o.Time, 19, o.Qty, 20, o.Price));
        }

        public string OptionDealQuery(string firm, string actno)
        {
            return Query("3", firm, actno, o => Fields(23, 2, o.Account, 4, o.OrderNo, 5, o.Exchange, 15, o.Commodity, 16, o.Month, 17, o.BuySell, 18, o.Time, 19, o.Qty, 20, o.Price, 21, o.Commodity, 22, o.Strike + o.CallPut));
        }

        public string FFutureQuery(string firm, string actno)
        {
            return Query("1", firm, actno, o => Fields(31, 4, o.Account, 5, o.OrderNo, 7, o.Commodity, 8, o.Month, 10, o.BuySell, 11, o.Price, 13, o.Qty, 28, o.Time, 30, o.Exchange));
        }

        public string FFutureDealQuery(string firm, string actno)
        {
            return Query("1", firm, actno, o => Fields(14, 2, o.Account, 3, o.OrderNo, 6, o.Exchange, 8, o.Commodity, 9, o.Month, 10, o.BuySell, 11, o.Time, 12, o.Qty, 13, o.Price));
        }

        public string InitAPIOrder() { throw new NotSupportedException("InitAPIOrder"); }
        public string ShowServerIp() { throw new NotSupportedException("ShowServerIp"); }
        public string ShowApiVersion() { throw new NotSupportedException("ShowApiVersion"); }
        public string CustomerInfoQuery(string firm, string actno, string idno) { throw new NotSupportedException("CustomerInfoQuery"); }
        public string PubmsgQuery() { throw new NotSupportedException("PubmsgQuery"); }
        public string TerminatePushClientExe() { throw new NotSupportedException("TerminatePushClientExe"); }
        public string FutureDeleteOrder(string firm, string actno, string delete_string) { throw new NotSupportedException("FutureDeleteOrder"); }
        public string OptionDeleteOrder(string firm, string actno, string delete_string) { throw new NotSupportedException("OptionDeleteOrder"); }
        public string FutureChangeOrder(string firm, string actno, string change_string) { throw new NotSupportedException("FutureChangeOrder"); }
        public string OptionChangeOrder(string firm, string actno, string change_string) { throw new NotSupportedException("OptionChangeOrder"); }
        public string FutureGetOrderRecv() { throw new NotSupportedException("FutureGetOrderRecv"); }
        public string OptionGetOrderRecv() { throw new NotSupportedException("OptionGetOrderRecv"); }
        public string FutureBatchOrder(string batchorderdata) { throw new NotSupportedException("FutureBatchOrder"); }
        public string OptionBatchOrder(string batchorderdata) { throw new NotSupportedException("OptionBatchOrder"); }
        public string FutureUnoffsetQuery(string firm, string actno) { throw new NotSupportedException("FutureUnoffsetQuery"); }
        public string OptionUnoffsetQuery(string firm, string actno) { throw new NotSupportedException("OptionUnoffsetQuery"); }
        public string FutureMarginQuery(string firm, string actno, string currency) { throw new NotSupportedException("FutureMarginQuery"); }
        public string FutureCopt(string firm, string actno, string trddt1, string ordno1, string trddt2, string ordno2, string qty, string comno, string comym) { throw new NotSupportedException("FutureCopt"); }
        public string OptionCopt(string firm, string actno, string trddt1, string ordno1, string trddt2, string ordno2, string qty, string comno, string comym, string stkprc, string cp) { throw new NotSupportedException("OptionCopt"); }
        public string FutureSlipt(string type, string firm, string actno, string trddt, string ordno1, string ordno2, string qty) { throw new NotSupportedException("FutureSlipt"); }
        public string FutureExchangeQuery() { throw new NotSupportedException("FutureExchangeQuery"); }
        public string FutureCommodityQuery(string exhno) { throw new NotSupportedException("FutureCommodityQuery"); }
        public string OptionCommodityQuery(string exhno) { throw new NotSupportedException("OptionCommodityQuery"); }
        public string FutureYmQuery(string exhno, string comno) { throw new NotSupportedException("FutureYmQuery"); }
        public string OptionYmQuery(string exhno, string comno) { throw new NotSupportedException("OptionYmQuery"); }
        public string FFutureChangeOrder(string firm, string actno, string change_string) { throw new NotSupportedException("FFutureChangeOrder"); }
        public string FFutureDeleteOrder(string firm, string actno, string delete_string) { throw new NotSupportedException("FFutureDeleteOrder"); }
        public string FFutureGetOrderRecv() { throw new NotSupportedException("FFutureGetOrderRecv"); }
        public string FFutureBatchOrder(string batchorderdata) { throw new NotSupportedException("FFutureBatchOrder"); }
        public string FFutureUnoffsetQuery(string firm, string actno) { throw new NotSupportedException("FFutureUnoffsetQuery"); }
        public string FFuturePositionIndexQuery(string firm, string actno) { throw new NotSupportedException("FFuturePositionIndexQuery"); }
        public string FFutureMarginQuery(string firm, string actno, string currency) { throw new NotSupportedException("FFutureMarginQuery"); }
        public string FFutureOffsetQuery(string firm, string actno) { throw new NotSupportedException("FFutureOffsetQuery"); }
        public string FFutureDepositQuery(string firm, string actno, string startdate, string enddate) { throw new NotSupportedException("FFutureDepositQuery"); }
        public string FFutureExchangeQuery() { throw new NotSupportedException("FFutureExchangeQuery"); }
        public string FFutureCommodityQuery(string exhno) { throw new NotSupportedException("FFutureCommodityQuery"); }
        public string FFutureYmQuery(string exhno, string comno) { throw new NotSupportedException("FFutureYmQuery"); }
        public string GetColumnName(string FunctionName) { throw new NotSupportedException("GetColumnName"); }
        public string FutureChgPriceOrder(string firm, string actno, string chgprice_string) { throw new NotSupportedException("FutureChgPriceOrder"); }
        public string OptionChgPriceOrder(string firm, string actno, string chgprice_string) { throw new NotSupportedException("OptionChgPriceOrder"); }
        public string FutureSlipt2(string firm, string actno, string slipt_string) { throw new NotSupportedException("FutureSlipt2"); }
        public string FutureCopt2(string firm, string actno, string copt_string) { throw new NotSupportedException("FutureCopt2"); }
        public string OptionCopt2(string firm, string actno, string copt_string) { throw new NotSupportedException("OptionCopt2"); }
        public void AboutBox() { throw new NotSupportedException("AboutBox"); }
    }
}
