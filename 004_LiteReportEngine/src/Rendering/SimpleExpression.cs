/*
 * Evaluates small arithmetic formulas built from numbers, identifiers, + - * /, unary signs and
 * parentheses. Tokenize splits the text, then a recursive-descent parser walks the token list
 * through a shared position. ParseExpr handles + and -, ParseTerm handles * and /, ParseUnary
 * handles signs and ParsePrimary handles operands, so * binds tighter than + and equal-rank
 * operators apply left to right. Identifiers are looked up through the caller's resolve function.
 * An unsupported character, a missing value, division by zero or leftover tokens make TryEvaluate
 * return false.
 */
using System;
using System.Collections.Generic;
using System.Globalization;

namespace LiteReport.Engine.Rendering
{
    /// <summary>
    /// 합계식용 +,-,*,/ 및 괄호만 지원하는 초간단 계산기(폼 수식과 별개).
    /// </summary>
    public static class SimpleExpression
    {
        private enum TokKind { Number, Id, Op, LParen, RParen }
        private readonly struct Tok
        {
            public Tok(TokKind kind, string text) { Kind = kind; Text = text; }
            public TokKind Kind { get; }
            public string Text { get; }
        }

        public static bool TryEvaluate(string expression, Func<string, double?> resolve, out double result)
        {
            result = 0;
            // Blank text or a missing resolver fails before tokenising.
            if (string.IsNullOrWhiteSpace(expression) || resolve == null) return false;
            try
            {
                // Tokenize throws on unsupported characters, and the catch turns that, or an
                // exception thrown by resolve, into false with a result of 0.
                var tokens = Tokenize(expression);
                int pos = 0;
                if (!ParseExpr(tokens, ref pos, resolve, out result)) return false;
                // Every token must be consumed, which rejects trailing input such as 1 2 or 1).
                return pos == tokens.Count;
            }
            catch
            {
                result = 0;
                return false;
            }
        }

        private static List<Tok> Tokenize(string s)
        {
            var list = new List<Tok>();
            int i = 0;
            while (i < s.Length)
            {
                char c = s[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                // A number starts with a digit, or with a dot followed by a digit, so .5 is
                // accepted. Extra dots, as in 1.2.3, enter the token and fail only when parsed.
                if (char.IsDigit(c) || (c == '.' && i + 1 < s.Length && char.IsDigit(s[i + 1])))
                {
                    int start = i;
                    i++;
                    while (i < s.Length && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    list.Add(new Tok(TokKind.Number, s.Substring(start, i - start)));
                    continue;
                }
                // Identifiers start with a letter, including non-Latin letters, or an underscore,
                // then continue with letters, digits or underscores. A dot ends the identifier and
                // then throws, so dotted keys cannot appear in a formula.
                if (char.IsLetter(c) || c == '_')
                {
                    int start = i;
                    i++;
                    while (i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '_')) i++;
                    list.Add(new Tok(TokKind.Id, s.Substring(start, i - start)));
                    continue;
                }
                switch (c)
                {
                    case '+':
                    case '-':
                    case '*':
                    case '/':
                        list.Add(new Tok(TokKind.Op, c.ToString()));
                        i++;
                        continue;
                    case '(':
                        list.Add(new Tok(TokKind.LParen, "("));
                        i++;
                        continue;
                    case ')':
                        list.Add(new Tok(TokKind.RParen, ")"));
                        i++;
                        continue;
                    default:
                        throw new FormatException("지원하지 않는 문자: " + c);
                }
            }
            return list;
        }

        private static bool ParseExpr(IList<Tok> tokens, ref int pos, Func<string, double?> resolve, out double value)
        {
            if (!ParseTerm(tokens, ref pos, resolve, out value)) return false;
            while (pos < tokens.Count && tokens[pos].Kind == TokKind.Op && (tokens[pos].Text == "+" || tokens[pos].Text == "-"))
            {
                string op = tokens[pos++].Text;
                if (!ParseTerm(tokens, ref pos, resolve, out double right)) return false;
                // Left-associative, so 10-4-3 evaluates as (10-4)-3 = 3.
                value = op == "+" ? value + right : value - right;
            }
            return true;
        }

        private static bool ParseTerm(IList<Tok> tokens, ref int pos, Func<string, double?> resolve, out double value)
        {
            if (!ParseUnary(tokens, ref pos, resolve, out value)) return false;
            while (pos < tokens.Count && tokens[pos].Kind == TokKind.Op && (tokens[pos].Text == "*" || tokens[pos].Text == "/"))
            {
                string op = tokens[pos++].Text;
                if (!ParseUnary(tokens, ref pos, resolve, out double right)) return false;
                if (op == "/")
                {
                    // Only an exact zero falls below double.Epsilon. It fails the whole evaluation
                    // instead of producing infinity.
                    if (Math.Abs(right) < double.Epsilon) return false;
                    value = value / right;
                }
                else
                {
                    value = value * right;
                }
            }
            return true;
        }

        private static bool ParseUnary(IList<Tok> tokens, ref int pos, Func<string, double?> resolve, out double value)
        {
            // Signs recurse, so --2 is 2 and -(3+1) is -4. Because signs are parsed below * and /,
            // -2*3 is (-2)*3.
            if (pos < tokens.Count && tokens[pos].Kind == TokKind.Op && (tokens[pos].Text == "+" || tokens[pos].Text == "-"))
            {
                string sign = tokens[pos++].Text;
                if (!ParseUnary(tokens, ref pos, resolve, out value)) return false;
                if (sign == "-") value = -value;
                return true;
            }
            return ParsePrimary(tokens, ref pos, resolve, out value);
        }

        private static bool ParsePrimary(IList<Tok> tokens, ref int pos, Func<string, double?> resolve, out double value)
        {
            value = 0;
            if (pos >= tokens.Count) return false;
            var t = tokens[pos];
            if (t.Kind == TokKind.Number)
            {
                pos++;
                // Parsed with the invariant culture, so the decimal separator is always a dot,
                // whatever the current culture.
                return double.TryParse(t.Text, NumberStyles.Float, CultureInfo.InvariantCulture, out value);
            }
            if (t.Kind == TokKind.Id)
            {
                pos++;
                var v = resolve(t.Text);
                // A null from resolve marks an unknown name and fails the evaluation.
                if (!v.HasValue) return false;
                value = v.Value;
                return true;
            }
            if (t.Kind == TokKind.LParen)
            {
                pos++;
                if (!ParseExpr(tokens, ref pos, resolve, out value)) return false;
                // A missing closing parenthesis fails, e.g. (1+2.
                if (pos >= tokens.Count || tokens[pos].Kind != TokKind.RParen) return false;
                pos++;
                return true;
            }
            // Anything else where an operand belongs, such as * or ), fails.
            return false;
        }
    }
}
