using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;
namespace AxPdfLib.Tests
{
	public class AxPdfTests
	{
		/// <summary>
		/// Without an attached viewer interface every public member declared in AxPdf throws
		/// InvalidActiveXStateException naming that member.
		/// </summary>
		[Fact]
		public void EveryMemberThrowsWithoutViewer()
		{
			AxPdf pdf = new AxPdf();
			BindingFlags flags = BindingFlags.DeclaredOnly | BindingFlags.Public | BindingFlags.Instance;
			var calls = new List<KeyValuePair<string, Action>>();
			foreach(PropertyInfo p in typeof(AxPdf).GetProperties(flags))
			{
				calls.Add(new KeyValuePair<string, Action>(p.Name, () => p.GetValue(pdf)));
				calls.Add(new KeyValuePair<string, Action>(p.Name, () => p.SetValue(pdf, Default(p.PropertyType))));
			}
			foreach(MethodInfo m in typeof(AxPdf).GetMethods(flags).Where(m => !m.IsSpecialName))
				calls.Add(new KeyValuePair<string, Action>(m.Name, () => m.Invoke(pdf, m.GetParameters().Select(a => Default(a.ParameterType)).ToArray())));
			// src get and set plus 24 methods.
			Assert.Equal(26, calls.Count);
			foreach(var call in calls)
			{
				var e = Assert.Throws<TargetInvocationException>(call.Value);
				var inner = Assert.IsType<AxHost.InvalidActiveXStateException>(e.InnerException);
				// Whole word, so that setView is not satisfied by setViewRect.
				Assert.Matches(@"\b" + call.Key + @"\b", inner.ToString());
			}
		}
		static object Default(Type t)
		{
			return t.IsValueType ? Activator.CreateInstance(t) : null;
		}
	}
}
