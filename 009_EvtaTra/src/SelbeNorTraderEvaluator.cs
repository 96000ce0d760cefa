using System;
using System.Collections;
using DortaRio;
using SelbeNorOperatorManager;

namespace SelbeNorTraderEvaluator
{
    /// <summary>
    /// Evaluates the trader's operations and conditions on the monitored quotes and carries out
    /// its buy and sell actions on a cartera.
    /// </summary>
    public class SelbeNorTraderEvaluator
    {
        /// <summary>The operation's value as NortavikOperation.operar formats it.</summary>
        public static object evaluarOperacion(NortavikOperation oper, ref CarteraTradingDinamico cartera, ArrayList tickers)
        {
            ArrayList results = null;
            return oper.operar(getEnvironment(DateTime.Now, oper, tickers), ref results);
        }

        /// <summary>True when every condition evaluates "True"; operar logs each one in logItems.</summary>
        public static bool evaluarCondicionesInstruccion(DateTime now, ArrayList conditions, ref CarteraTradingDinamico cartera, ArrayList tickers, ref ArrayList logItems)
        {
            bool all = true;
            foreach (NortavikOperation condition in conditions)
                if (condition.operar(getEnvironment(now, condition, tickers), ref logItems) != "True")
                    all = false;
            return all;
        }

        public static void doActionsDayTrading(AutomatedTraderStrategyItem strategy, ArrayList actions, ref CarteraTradingDinamico cartera, ArrayList tickers)
        {
            foreach (NortavikAction action in actions)
            {
                if (action.operation == NortavikActionType.buy)
                    cartera.buy(action, tickers, DateTime.Now, true);
                else if (action.operation == NortavikActionType.sell)
                    cartera.sell(action, tickers, DateTime.Now, true);
            }
        }

        // The operands read their variables at the environment's "date"; stock operands are swapped
        // for the monitor's stock of the same ticker, which holds the monitored quotes.
        private static Hashtable getEnvironment(DateTime now, NortavikOperation oper, ArrayList tickers)
        {
            bind(oper, tickers);
            return new Hashtable { { "date", now } };
        }

        private static object bind(object operand, ArrayList tickers)
        {
            NortavikOperation oper = operand as NortavikOperation;
            if (oper != null)
            {
                oper.operando1 = bind(oper.operando1, tickers);
                oper.operando2 = bind(oper.operando2, tickers);
            }
            if (operand is stock)
                foreach (stock monitored in tickers)
                    if (monitored.ticker.ToLower() == ((stock)operand).ticker.ToLower())
                        return monitored;
            return operand;
        }
    }
}
