/*
 * Custom answer control contract: Initialize takes a DQAnswer, SetAnswer an Answer, GetAnswers
 * returns a Hashtable, and IsInputValid checks the input. Events report dirty, valid and
 * focus-request changes, and IsDesignMode can be read and set.
 */
using System;
using System.Collections;

using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	public interface ICustomAnswerControl
	{
		Hashtable GetAnswers();

		void Initialize(DQAnswer ans);

		event EventHandler DirtyStateChanged;
		event EventHandler ValidStateChanged;

		void SetAnswer(Answer answer);

		bool IsInputValid();

		Type PropertyHelperType
		{
			get;
		}

		bool IsDesignMode
		{
			get;
			set;
		}

		event EventHandler RequestFocus;
	}
}
