using System;

namespace PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling
{
    partial class IntroductorySchoolingControl
    {
        #region Component Designer generated code
        internal PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingDataObject fillDataObj(PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingDataObject obj)
        {
            if (this.simpleDateTimePickerIntroductorySchoolingVisitationdate.Value != DateTime.MinValue)
                obj.Visitationdate = this.simpleDateTimePickerIntroductorySchoolingVisitationdate.Value;
            if (this.checkBoxTactileZeroGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingZeroGrade = this.checkBoxTactileZeroGrade.Checked;
            if (this.checkBoxTactileFirstGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingFirstGrade = this.checkBoxTactileFirstGrade.Checked;
            if (this.checkBoxTactileIndividual.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingIndividual = this.checkBoxTactileIndividual.Checked;
            if (this.checkBoxTactileGroup.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingGroup = this.checkBoxTactileGroup.Checked;

            obj.TactileSensingGroupCount = Int32.TryParse(this.textBoxTactileGroupCount.Text, out int res) ? res : (int?)null;
            if (this.checkBoxIntroductorySchoolingTactileSensingNoComments.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingNoComments = this.checkBoxIntroductorySchoolingTactileSensingNoComments.Checked;
            if (this.checkBoxIntroductorySchoolingTactileSensingNotCompleted.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingNotCompleted = this.checkBoxIntroductorySchoolingTactileSensingNotCompleted.Checked;
            if (this.checkBoxIntroductorySchoolingTactileSensing1PointContact.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensing1PointContact = this.checkBoxIntroductorySchoolingTactileSensing1PointContact.Checked;
            if (this.checkBoxIntroductorySchoolingTactileSensing2PointContact.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensing2PointContact = this.checkBoxIntroductorySchoolingTactileSensing2PointContact.Checked;
            if (this.checkBoxIntroductorySchoolingTactileSensingShapeContact.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingShapeContact = this.checkBoxIntroductorySchoolingTactileSensingShapeContact.Checked;
            if (this.checkBoxIntroductorySchoolingTactileSensingReferral.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.TactileSensingReferral = this.checkBoxIntroductorySchoolingTactileSensingReferral.Checked;

            if (this.checkBoxIntroductorySchoolingLanguageNoComments.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.LanguageNoComments = this.checkBoxIntroductorySchoolingLanguageNoComments.Checked;
            if (this.checkBoxIntroductorySchoolingLanguageNotObserved.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.LanguageNotObserved = this.checkBoxIntroductorySchoolingLanguageNotObserved.Checked;
            if (this.checkBoxIntroductorySchoolingLanguagePronunciation.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.LanguagePronunciation = this.checkBoxIntroductorySchoolingLanguagePronunciation.Checked;
            if (this.checkBoxIntroductorySchoolingLanguageVocabulary.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.LanguageVocabulary = this.checkBoxIntroductorySchoolingLanguageVocabulary.Checked;
            if (this.checkBoxIntroductorySchoolingLanguageAsksQuestions.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.LanguageAsksQuestions = this.checkBoxIntroductorySchoolingLanguageAsksQuestions.Checked;
            if (this.checkBoxIntroductorySchoolingLanguageReferral.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.LanguageReferral = this.checkBoxIntroductorySchoolingLanguageReferral.Checked;

            if (this.simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Value != DateTime.MinValue)
                obj.MotorFunction1ExaminationDate = this.simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Value;

            if (this.checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1ZeroGrade = this.checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1FirstGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1FirstGrade = this.checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1Individual.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1Individual = this.checkBoxIntroductorySchoolingMotorFunction1Individual.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1Group.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1Group = this.checkBoxIntroductorySchoolingMotorFunction1Group.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1OtherGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate
                && this.textBoxIntroductorySchoolingMotorFunction1OtherGrade.Text != ""
                && Int32.TryParse(this.textBoxIntroductorySchoolingMotorFunction1OtherGrade.Text, out _))
                obj.MotorFunction1OtherGrade = NullableTypes.NullableInt32.Parse(this.textBoxIntroductorySchoolingMotorFunction1OtherGrade.Text);
            obj.MotorFunction1GroupCount = NullableTypes.HelperFunctions.NullConvert.ToNullableInt32(this.textBoxIntroductorySchoolingMotorFunction1GroupCount.Text, "");
            if (this.checkBoxIntroductorySchoolingMotorFunction1NoComments.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1NoComments = this.checkBoxIntroductorySchoolingMotorFunction1NoComments.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1NotCompleted.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1NotCompleted = this.checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1Walking.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1Walking = this.checkBoxIntroductorySchoolingMotorFunction1Walking.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1Jumping.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1Jumping = this.checkBoxIntroductorySchoolingMotorFunction1Jumping.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1Balance.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1Balance = this.checkBoxIntroductorySchoolingMotorFunction1Balance.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1Running.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1Running = this.checkBoxIntroductorySchoolingMotorFunction1Running.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1RightLegStanding = this.checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1LeftLegStanding = this.checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1RightHandThrowing = this.checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1LeftHandThrowing = this.checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1CatchBall.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1CatchBall = this.checkBoxIntroductorySchoolingMotorFunction1CatchBall.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1HandChosen.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1HandChosen = this.checkBoxIntroductorySchoolingMotorFunction1HandChosen.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1HandGrip.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1HandGrip = this.checkBoxIntroductorySchoolingMotorFunction1HandGrip.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction1Referral.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction1Referral = this.checkBoxIntroductorySchoolingMotorFunction1Referral.Checked;

            if (this.simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Value != DateTime.MinValue)
                obj.MotorFunction2ExaminationDate = this.simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Value;

            if (this.checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2ZeroGrade = this.checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2FirstGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2FirstGrade = this.checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2Individual.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2Individual = this.checkBoxIntroductorySchoolingMotorFunction2Individual.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2Group.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2Group = this.checkBoxIntroductorySchoolingMotorFunction2Group.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2OtherGrade.CheckState != System.Windows.Forms.CheckState.Indeterminate
                && this.textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text != ""
                && Int32.TryParse(this.textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text, out _))
                obj.MotorFunction2OtherGrade = NullableTypes.NullableInt32.Parse(this.textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text);
            obj.MotorFunction2GroupCount = NullableTypes.HelperFunctions.NullConvert.ToNullableInt32(this.textBoxIntroductorySchoolingMotorFunction2GroupCount.Text, "");
            if (this.checkBoxIntroductorySchoolingMotorFunction2NoComments.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2NoComments = this.checkBoxIntroductorySchoolingMotorFunction2NoComments.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2Walking.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2Walking = this.checkBoxIntroductorySchoolingMotorFunction2Walking.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2Jumping.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2Jumping = this.checkBoxIntroductorySchoolingMotorFunction2Jumping.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2Balance.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2Balance = this.checkBoxIntroductorySchoolingMotorFunction2Balance.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2Running.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2Running = this.checkBoxIntroductorySchoolingMotorFunction2Running.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2RightLegStanding = this.checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2LeftLegStanding = this.checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2RightHandThrowing = this.checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2LeftHandThrowing = this.checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2CatchBall.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2CatchBall = this.checkBoxIntroductorySchoolingMotorFunction2CatchBall.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2HandChosen.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2HandChosen = this.checkBoxIntroductorySchoolingMotorFunction2HandChosen.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2HandGrip.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2HandGrip = this.checkBoxIntroductorySchoolingMotorFunction2HandGrip.Checked;
            if (this.checkBoxIntroductorySchoolingMotorFunction2Referral.CheckState != System.Windows.Forms.CheckState.Indeterminate)
                obj.MotorFunction2Referral = this.checkBoxIntroductorySchoolingMotorFunction2Referral.Checked;

            return obj;
        }

        #endregion
    }
}
